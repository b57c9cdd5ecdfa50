''' <summary>
''' Lets the user pick one stored scanner, leaving out those passed in as disabled, and returns it,
''' or Nothing if the form closes without a choice. ShowDialog loads every saved scanner, drops the
''' disabled ones by GUID, binds the rest to the grid and blocks on the base dialog. The Select
''' button or a row double-click stores the chosen scanner in returnScanner and closes the form, and
''' ShowDialog then returns that value.
''' </summary>
Public Class FormScannerSelect
    Private _canceled As Boolean = True
    Private returnScanner As clsScanner

    Shadows Function ShowDialog(ByVal pDisabledScanners As List(Of clsScanner)) As clsScanner
        Dim scanners As List(Of clsScanner) = XmlObject(Of clsScanner).LoadAll
        For Each aScanner In pDisabledScanners
            ' Removes every entry with a disabled scanner's GUID, so repeated GUIDs in the loaded
            ' list all go.
            scanners.RemoveAll(Function(x) x.GUID = aScanner.GUID)
        Next
        DataGridView1.DataSource = scanners
        ' Blocks until the form closes; the caller's result comes from returnScanner, not the
        ' dialog result.
        MyBase.ShowDialog()
        Return returnScanner
    End Function

    Private Sub FormScannerSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridView1.AutoResizeColumns()
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub

    Private Function GetSelectedItem() As clsScanner
        ' Uses a whole selected row first; otherwise uses the row of the first selected cell.
        If Not IsNothing(DataGridView1.SelectedRows) AndAlso DataGridView1.SelectedRows.Count > 0 Then
            Return DataGridView1.SelectedRows(0).DataBoundItem
        ElseIf Not IsNothing(DataGridView1.SelectedCells) AndAlso DataGridView1.SelectedCells.Count > 0 Then
            Dim selectedRowIndex As Integer = DataGridView1.SelectedCells(0).RowIndex
            Return DataGridView1.Rows(selectedRowIndex).DataBoundItem
        Else
            Return Nothing
        End If
    End Function

    Private Sub ButtonSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        Dim obj = GetSelectedItem()
        If Not IsNothing(obj) Then
            Me.returnScanner = obj
            _canceled = False
            Me.Close()
        Else
            MsgBox("No Scanner found.")
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Row index -1 is the header row, which has no bound scanner.
        If e.RowIndex <> -1 Then
            Me.returnScanner = DataGridView1.Rows(e.RowIndex).DataBoundItem
            _canceled = False
            Me.Close()
        End If
    End Sub
End Class
