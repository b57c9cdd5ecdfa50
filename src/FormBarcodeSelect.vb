''' <summary>
''' A modal picker that lists every stored barcode except the disabled ones passed in, and returns
''' the one the user picks or Nothing. ShowDialog loads and filters the list, binds it to the grid
''' and blocks. The select button, a double-click on a row or the close button set the two result
''' fields before closing, and ShowDialog reads them once the modal loop ends.
''' </summary>
Public Class FormBarcodeSelect
    ''' <summary>
    ''' Starts True, so closing the window any other way, such as from the title bar, also returns
    ''' Nothing.
    ''' </summary>
    Private _canceled As Boolean = True
    Private returnBarcode As clsBarcode = Nothing

    Public Function ShowDialog(pDisabledBarcodes As List(Of clsBarcode)) As clsBarcode
        Dim listofbarcodes As List(Of clsBarcode) = XmlObject(Of clsBarcode).LoadAll()
        For Each itm As clsBarcode In pDisabledBarcodes
            ' Matches by GUID, so a disabled barcode is dropped even when it is a different object
            ' from the loaded one.
            listofbarcodes.RemoveAll(Function(x) x.GUID = itm.GUID)
        Next
        Me.DataGridViewBarcodes.DataSource = listofbarcodes
        MyBase.ShowDialog()
        If _canceled Then
            Return Nothing
        Else
            Return returnBarcode
        End If
    End Function

    Private Sub FormBarcodeSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridViewBarcodes.AutoResizeColumns()
    End Sub

    Private Function GetSelectedItem() As clsBarcode
        If Not IsNothing(DataGridViewBarcodes.SelectedRows) AndAlso DataGridViewBarcodes.SelectedRows.Count > 0 Then
            Return DataGridViewBarcodes.SelectedRows(0).DataBoundItem
        ElseIf Not IsNothing(DataGridViewBarcodes.SelectedCells) AndAlso DataGridViewBarcodes.SelectedCells.Count > 0 Then
            Return DataGridViewBarcodes.Rows(DataGridViewBarcodes.SelectedCells(0).RowIndex).DataBoundItem
        End If
        Return Nothing
    End Function

    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        Dim bCmd As clsBarcode = GetSelectedItem()
        If Not IsNothing(bCmd) Then
            returnBarcode = bCmd
            _canceled = False
            Me.Close()
        Else
            MsgBox("No Barcode selected.")
        End If
    End Sub

    Private Sub DataGridViewBarcodes_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewBarcodes.CellDoubleClick
        ' A double-click on the column header gives RowIndex -1 and is ignored.
        If e.RowIndex <> -1 Then
            returnBarcode = DataGridViewBarcodes.Rows(e.RowIndex).DataBoundItem
            _canceled = False
            Me.Close()
        End If
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        _canceled = True
        Me.Close()
    End Sub
End Class
