''' <summary>
''' Modal picker that returns one stored GUI scripting entry, or Nothing when the user cancels.
''' ShowDialog fills the grid with every stored entry except those whose GUID appears in the
''' excluded list. It then blocks until a close handler has set _canceled and _returnGuiScripting,
''' and reads them to pick its return value.
''' </summary>
Public Class FormGuiScriptingSelect
    ''' <summary>
    ''' Starts True, so closing the window by any route other than select or double-click makes
    ''' ShowDialog return Nothing.
    ''' </summary>
    Private _canceled As Boolean = True
    Private _returnGuiScripting As clsGuiScripting = Nothing

    Public Shadows Function ShowDialog(pDisabledGuiScripting As List(Of clsGuiScripting)) As clsGuiScripting
        Dim xGuiScripting As List(Of clsGuiScripting)

        ' Load item selections
        xGuiScripting = XmlObject(Of clsGuiScripting).LoadAll()
        ' A stored entry is removed whenever its GUID matches any excluded entry, so every stored
        ' copy sharing that GUID disappears.
        For Each xDisabledGuiScripting As clsGuiScripting In pDisabledGuiScripting
            Dim tmpGuiScripting As clsGuiScripting
            tmpGuiScripting = xDisabledGuiScripting
            xGuiScripting.RemoveAll(Function(x) x.GUID = tmpGuiScripting.GUID)
        Next
        DataGridView1.DataSource = xGuiScripting

        MyBase.ShowDialog()
        If _canceled Then
            Return Nothing
        Else
            Return _returnGuiScripting
        End If
    End Function

    Private Sub FormGuiScriptingSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.AutoResizeColumns()
    End Sub

    Private Function GetSelectedItem() As clsGuiScripting
        If Not IsNothing(DataGridView1.SelectedRows) AndAlso DataGridView1.SelectedRows.Count > 0 Then
            Return DirectCast(DataGridView1.SelectedRows(0).DataBoundItem, clsGuiScripting)
        ElseIf Not IsNothing(DataGridView1.SelectedCells) AndAlso DataGridView1.SelectedCells.Count > 0 Then
            Return DirectCast(DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).DataBoundItem, clsGuiScripting)
        Else
            Return Nothing
        End If
    End Function

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Row index -1 is the column header row, which has no bound item.
        If e.RowIndex = -1 Then Exit Sub

        _returnGuiScripting = DirectCast(DataGridView1.Rows(e.RowIndex).DataBoundItem, clsGuiScripting)

        _canceled = False
        Me.Close()
    End Sub

    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        ' Marked as not cancelled even when nothing is selected; GetSelectedItem then yields
        ' Nothing, so the caller still receives Nothing.
        _canceled = False
        _returnGuiScripting = GetSelectedItem()

        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True

        Me.Close()
    End Sub
End Class
