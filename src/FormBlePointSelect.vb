''' <summary>
''' Shows every loaded clsBlePoint except those passed in as disabled, and returns the one the user
''' picks, or Nothing if they cancel. The select button, a row double-click and the close button
''' each set the shared cancel flag and chosen point before closing the form. ShowDialog reads both
''' fields after the modal call returns.
''' </summary>
Public Class FormBlePointSelect
    ''' <summary>
    ''' Starts as True, so closing the window by any route that does not clear it counts as a
    ''' cancel.
    ''' </summary>
    Private _canceled As Boolean = True
    Private _returnBlepoint As clsBlePoint = Nothing

    Public Function ShowDialog(ByVal pDisabledBlepoins As List(Of clsBlePoint)) As clsBlePoint
        Dim myList As List(Of clsBlePoint) = clsBlePoint.LoadAll
        For Each myBlepoint As clsBlePoint In pDisabledBlepoins
            ' Matches by GUID rather than by reference, so disabled entries are removed even if
            ' they are different objects from those LoadAll returns.
            myList.RemoveAll(Function(x) x.GUID = myBlepoint.GUID)
        Next
        DataGridView1.DataSource = myList
        ' Blocks until the form closes, so the handlers below must set the result fields before
        ' calling Close.
        MyBase.ShowDialog()
        If _canceled = True Then
            Return Nothing
        End If
        Return _returnBlepoint
    End Function

    Private Sub FormBlePointSelect_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        DataGridView1.AutoResizeColumns()
    End Sub

    Private Function GetSelectedItem() As clsBlePoint
        If Not IsNothing(DataGridView1.SelectedRows) AndAlso DataGridView1.SelectedRows.Count > 0 Then
            Return CType(DataGridView1.SelectedRows(0).DataBoundItem, clsBlePoint)
        ElseIf Not IsNothing(DataGridView1.SelectedCells) AndAlso DataGridView1.SelectedCells.Count > 0 Then
            ' When only cells are selected, the row of the first selected cell supplies the item.
            Return CType(DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).DataBoundItem, clsBlePoint)
        Else
            Return Nothing
        End If

    End Function

    Private Sub ButtonSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonSelect.Click
        Dim myBlepoint As clsBlePoint = GetSelectedItem()
        If Not IsNothing(myBlepoint) Then
            _returnBlepoint = myBlepoint
            _canceled = False
            Me.Close()
        Else
            MsgBox("No BledPoint selected.")
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' RowIndex is -1 when a header is double-clicked, and that case is ignored.
        If Not e.RowIndex = -1 Then
            _returnBlepoint = CType(DataGridView1.Rows(e.RowIndex).DataBoundItem, clsBlePoint)
            _canceled = False
            Me.Close()
        End If
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonClose.Click
        _canceled = True
        Me.Close()
    End Sub
End Class
