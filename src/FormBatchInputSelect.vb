' Lets the user pick one stored batch input, leaving out those passed in as disabled, and returns
' it or Nothing. ShowDialog loads all items, filters them by GUID, binds them to the grid and
' blocks on the modal base dialog. The double-click, Select and Cancel handlers set the chosen
' item and the canceled flag before closing, and ShowDialog reads both once the dialog returns.
Option Strict On
Option Explicit On

Public Class FormBatchInputSelect
    ''' <summary>
    ''' Starts True, so closing the window any other way, such as the title bar, counts as a cancel.
    ''' </summary>
    Dim _canceled As Boolean = True
    Dim returnBatchInput As clsBatchInput = Nothing

    Public Overloads Function ShowDialog(ByVal pDisabledBatchInputs As List(Of clsBatchInput)) As clsBatchInput
        Dim batchinputList As List(Of clsBatchInput)
        'Fill the BatchInput List
        batchinputList = XmlObject(Of clsBatchInput).LoadAll()

        'Remove disabled BatchInputs
        For Each item In pDisabledBatchInputs
            ' Removes every entry whose GUID matches, so duplicates sharing one GUID all
            ' disappear.
            batchinputList.RemoveAll(
                Function(x)
                    Return x.GUID = item.GUID
                End Function)
        Next

        'Fill the datagridview
        DataGridViewBatchInput.DataSource = batchinputList

        'Show dialog
        MyBase.ShowDialog()

        'Evaluate
        If _canceled Then
            Return Nothing
        Else
            Return returnBatchInput
        End If
    End Function

    Private Sub FormBatchInputSelect_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Resize the Columns
        DataGridViewBatchInput.AutoResizeColumns()
    End Sub

    'Returns the selected BatchInput or null / nothing
    Private Function GetSelectedItem() As clsBatchInput
        ' Falls back to the row of the first selected cell when no whole row is selected.
        If Not IsNothing(DataGridViewBatchInput.SelectedRows) AndAlso DataGridViewBatchInput.SelectedRows.Count > 0 Then
            Return DirectCast(DataGridViewBatchInput.SelectedRows(0).DataBoundItem, clsBatchInput)
        ElseIf Not IsNothing(DataGridViewBatchInput.SelectedCells) AndAlso DataGridViewBatchInput.SelectedCells.Count > 0 Then
            Return DirectCast(DataGridViewBatchInput.Rows(DataGridViewBatchInput.SelectedCells(0).RowIndex).DataBoundItem, clsBatchInput)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' RowIndex -1 is the column header row, which is ignored.
    ''' </summary>
    Private Sub DataGridViewBatchInput_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewBatchInput.CellDoubleClick
        'select
        'Get selected BatchInput
        If (e.RowIndex <> -1) Then
            returnBatchInput = DirectCast(DataGridViewBatchInput.Rows(e.RowIndex).DataBoundItem, clsBatchInput)

            'Return OK
            _canceled = False

            'Close the form
            Me.Close()
        End If
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        'Return canceled
        _canceled = True

        'Close the form
        Me.Close()
    End Sub

    ''' <summary>
    ''' If nothing is selected, GetSelectedItem gives Nothing, so the caller gets Nothing even
    ''' though _canceled is False.
    ''' </summary>
    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        'Return OK
        _canceled = False

        'Get selected item
        returnBatchInput = GetSelectedItem()

        'Close
        Me.Close()
    End Sub
End Class
