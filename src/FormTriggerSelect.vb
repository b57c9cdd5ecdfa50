''' <summary>
''' Shows a modal list of every stored trigger except those passed in, and returns the one the user
''' picks, or Nothing. ShowDialog loads the triggers, drops the excluded ones, binds the rest to the
''' grid and waits on the base dialog. The Select button or a double-click on a row stores the
''' choice and clears the cancel flag before closing. The flag starts True, so closing any other way
''' returns Nothing.
''' </summary>
Public Class FormTriggerSelect

    Private _canceled As Boolean = True
    Private returnTrigger As clsTrigger = Nothing

    Public Overloads Function ShowDialog(pDisabledTriggers As List(Of clsTrigger)) As clsTrigger
        Dim triggers = XmlObject(Of clsTrigger).LoadAll()

        For Each disabledTrigger In pDisabledTriggers
            ' Triggers are matched by GUID rather than by reference, so a disabled trigger loaded
            ' as a separate object is still removed.
            triggers.RemoveAll(Function(x) x.GUID = disabledTrigger.GUID)
        Next

        DataGridViewTriggers.DataSource = triggers

        MyBase.ShowDialog()

        If _canceled Then
            Return Nothing
        Else
            Return returnTrigger
        End If
    End Function

    Private Sub FormTriggerSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridViewTriggers.AutoResizeColumns()
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        _canceled = True
        Me.Close()
    End Sub

    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        Dim selectedTrigger = GetSelectedItem()
        If Not IsNothing(selectedTrigger) Then
            returnTrigger = selectedTrigger
            _canceled = False
            Me.Close()
        Else
            MsgBox("No Trigger selected.")
        End If
    End Sub

    Private Function GetSelectedItem() As clsTrigger
        If Not IsNothing(DataGridViewTriggers.SelectedRows) AndAlso DataGridViewTriggers.SelectedRows.Count > 0 Then
            Return DataGridViewTriggers.SelectedRows(0).DataBoundItem
        ElseIf Not IsNothing(DataGridViewTriggers.SelectedCells) AndAlso DataGridViewTriggers.SelectedCells.Count > 0 Then
            Return CType(DataGridViewTriggers.Rows(DataGridViewTriggers.SelectedCells(0).RowIndex).DataBoundItem, clsTrigger)
        Else
            Return Nothing
        End If
    End Function

    Private Sub DataGridViewTriggers_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewTriggers.CellDoubleClick
        ' A double-click on the column header gives a RowIndex of -1 and is ignored.
        If e.RowIndex <> -1 Then
            returnTrigger = DirectCast(DataGridViewTriggers.Rows(e.RowIndex).DataBoundItem, clsTrigger)
            _canceled = False
            Me.Close()
        End If
    End Sub
End Class
