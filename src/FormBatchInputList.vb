Option Strict On
Option Explicit On

Public Class FormBatchInputList
    Dim _batchinputList As List(Of clsBatchInput)

    'Definitions for the ItemChangedEvent
    Protected Friend Event ItemChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    'Function for updating the gridview items
    Private Sub RefreshItems()
        'Get the selected item
        Dim selItem As clsBatchInput
        ' Capture the selection before the grid is rebound, because replacing the DataSource
        ' clears the current selection.
        selItem = GetSelectedItem()

        'Fill the BatchInput List
        _batchinputList = XmlObject(Of clsBatchInput).LoadAll()

        'Fill the datagridview
        DataGridViewBatchInputOverview.DataSource = _batchinputList

        'Reselect selected item
        If Not IsNothing(selItem) Then
            For i As Integer = 0 To _batchinputList.Count - 1
                ' Reloaded items are matched by GUID rather than by reference, since they may be
                ' different instances. Null entries are skipped.
                If Not IsNothing(_batchinputList(i)) AndAlso _batchinputList(i).GUID = selItem.GUID Then
                    ' Only the first cell is selected, not the whole row. GetSelectedItem falls
                    ' back to SelectedCells, so it still finds this item.
                    DataGridViewBatchInputOverview.Rows(i).Cells(0).Selected = True
                End If
            Next
        End If

        DataGridViewBatchInputOverview.AutoResizeColumns()
    End Sub

    'Returns the selected BatchInput or null / nothing
    Private Function GetSelectedItem() As clsBatchInput
        ' SelectedRows is only filled when a whole row is selected. A plain cell click only fills
        ' SelectedCells, hence the second branch.
        If Not IsNothing(DataGridViewBatchInputOverview.SelectedRows) AndAlso DataGridViewBatchInputOverview.SelectedRows.Count > 0 Then
            Return DirectCast(DataGridViewBatchInputOverview.SelectedRows(0).DataBoundItem, clsBatchInput)
        ElseIf Not IsNothing(DataGridViewBatchInputOverview.SelectedCells) AndAlso DataGridViewBatchInputOverview.SelectedCells.Count > 0 Then
            Return DirectCast(DataGridViewBatchInputOverview.Rows(DataGridViewBatchInputOverview.SelectedCells(0).RowIndex).DataBoundItem, clsBatchInput)
        Else
            Return Nothing
        End If
    End Function

    'Deletes the selected BatchInput
    Private Function DeleteSelectedItem() As Boolean
        'Get selected BatchInput
        Dim selItem As clsBatchInput
        selItem = GetSelectedItem()

        'Delete
        If Not IsNothing(selItem) Then
            ' With no selection this returns False, so the click handler reports "Deletion
            ' failed." even when nothing was chosen.
            Return XmlObject(Of clsBatchInput).Delete(selItem)
        Else
            Return False
        End If
    End Function

    Private Sub FormBatchInputList_Load(sender As Object, e As EventArgs) Handles Me.Load
        RefreshItems()
    End Sub

    Private Sub ButtonNewBatchInput_Click(sender As Object, e As EventArgs) Handles ButtonNewBatchInput.Click
        Dim newBatchInput As clsBatchInput
        Dim alterForm As FormBatchInputAlter

        'create dialog with empty BatchInput
        alterForm = New FormBatchInputAlter
        ' A Nothing result means the dialog was not confirmed. Nothing is then saved and no event
        ' is raised.
        newBatchInput = alterForm.ShowDialog(New clsBatchInput, False)

        'Process result
        If Not IsNothing(newBatchInput) Then
            'create was successful, create item and Refresh
            XmlObject(Of clsBatchInput).Save(newBatchInput)

            'Raise ItemChangedEvent
            RaiseEvent ItemChanged(Me, System.EventArgs.Empty)

            ' Listeners are notified before this grid reloads from storage.
            RefreshItems()
        End If
    End Sub

    Private Sub ButtonDeleteSelectedBatchInput_Click(sender As Object, e As EventArgs) Handles ButtonDeleteSelectedBatchInput.Click
        'Delete
        If DeleteSelectedItem() Then
            'Success

            'Raise ItemChangedEvent
            RaiseEvent ItemChanged(Me, System.EventArgs.Empty)

            'refresh and tell the user
            RefreshItems()
            MsgBox("Deletion successful.")
        Else
            'Fail, tell the user
            RefreshItems()
            ' The grid is reloaded on failure too, so it matches what is stored.
            MsgBox("Deletion failed.")
        End If
    End Sub

    Private Sub ButtonEditBatchInput_Click(sender As Object, e As EventArgs) Handles ButtonEditBatchInput.Click
        'get selected item
        Dim editBatchInput As clsBatchInput
        editBatchInput = GetSelectedItem()

        'Edit the object
        If IsNothing(editBatchInput) Then
            MsgBox("No BatchInput selected.")
            Exit Sub
        End If

        'edit BatchInput
        Dim editCustomer As clsBatchInput
        Dim alterForm As FormBatchInputAlter

        'create dialog with selected BatchInput
        alterForm = New FormBatchInputAlter
        editCustomer = alterForm.ShowDialog(editBatchInput, False)

        'Process result
        If Not IsNothing(editCustomer) Then
            'edit was successful, edit item and Refresh
            XmlObject(Of clsBatchInput).Save(editCustomer)

            'Raise ItemChangedEvent
            RaiseEvent ItemChanged(Me, System.EventArgs.Empty)
        End If

        ' This runs even when the dialog returns Nothing, so the grid shows the stored values
        ' again.
        RefreshItems()
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        'Close the form
        Me.Close()
    End Sub
End Class
