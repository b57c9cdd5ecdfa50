''' <summary>
''' Offers a pick from every record returned by the late-bound LoadAll of pItem, minus any whose
''' GUID matches a disabled item, and returns the chosen row's bound object or Nothing. Both public
''' entry points bind the filtered list and then block in the modal dialog. A double-click or the
''' Select button stores the pick in returnItem before closing.
''' </summary>
Public Class FormItemSelect

    Private _canceled As Boolean = True
    Private returnItem As Object

    Public Function ShowDialog(pDisabledItems As List(Of Object), pItem As Object) As Object
        ' ToList builds a new list, so the removals below leave LoadAll's result untouched;
        ' LoadAll must return something enumerable.
        Dim lList As List(Of Object) = CType(pItem.LoadAll(), IEnumerable).Cast(Of Object)().ToList()
        For Each lItem In pDisabledItems
            ' Bound late on GUID, removing every loaded record that matches a disabled item,
            ' duplicates included.
            lList.RemoveAll(Function(x) x.GUID = lItem.GUID)
        Next
        Me.DataGridView1.DataSource = lList
        ' Blocks until the form closes, so returnItem is Nothing unless a row was picked by
        ' double-click or Select.
        MyBase.ShowDialog()

        Return returnItem
    End Function

    ''' <summary>
    ''' Behaves exactly like ShowDialog above, modal and blocking, despite its name.
    ''' </summary>
    Public Function Show(pDisabledItems As List(Of Object), pItem As Object) As Object
        Dim lList As List(Of Object) = CType(pItem.LoadAll(), IEnumerable).Cast(Of Object)().ToList()
        For Each lItem In pDisabledItems
            lList.RemoveAll(Function(x) x.GUID = lItem.GUID)
        Next
        Me.DataGridView1.DataSource = lList
        MyBase.ShowDialog()
        Return returnItem
    End Function

    Private Sub FormItemSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs after DataSource is set, so columns size to the filtered data.
        Me.DataGridView1.AutoResizeColumns()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub

    Private Function GetSelectedItem() As Object
        ' A selected full row wins; otherwise the first selected cell's row is used, so a cell
        ' picked in row 3 returns Rows(3).DataBoundItem.
        If IsNothing(Me.DataGridView1.SelectedRows) = False AndAlso Me.DataGridView1.SelectedRows.Count > 0 Then
            Return Me.DataGridView1.SelectedRows(0).DataBoundItem
        ElseIf IsNothing(Me.DataGridView1.SelectedCells) = False AndAlso Me.DataGridView1.SelectedCells.Count > 0 Then
            Dim position As Integer = Me.DataGridView1.SelectedCells(0).RowIndex
            Return Me.DataGridView1.Rows(position).DataBoundItem
        Else
            Return Nothing
        End If
    End Function

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' RowIndex -1 is the column header row, so double-clicking a header picks nothing.
        If e.RowIndex <> -1 Then
            returnItem = Me.DataGridView1.Rows(e.RowIndex).DataBoundItem
            _canceled = False
            Me.Close()
        End If
    End Sub

    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        Dim lItem As Object = GetSelectedItem()
        If IsNothing(lItem) = False Then
            returnItem = lItem
            _canceled = False
            Me.Close()
        Else
            ' The form stays open, letting the user pick again or cancel.
            MsgBox("No Item selected.")
        End If

    End Sub
End Class
