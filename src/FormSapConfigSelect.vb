' A modal picker that shows the stored SapConfig records, minus the ones passed in, and returns
' the one the user chooses. ShowDialog loads and filters the list and blocks on the base form's
' dialog. It then reads the _canceled flag and the returnSapConfig field, which the select button
' or a double-click set before closing. Cancelling, or closing the window any other way, yields
' Nothing.
Imports ScanTX.Sap

Public Class FormSapConfigSelect
    ''' <summary>
    ''' Starts as True so that closing the window by any path other than a selection counts as a
    ''' cancel.
    ''' </summary>
    Private _canceled As Boolean = True
    Private returnSapConfig As SapConfig = Nothing

    Public Function ShowDialog(pDisabledSapConfigs As List(Of SapConfig)) As SapConfig
        Dim result As SapConfig
        Dim sapConfigList As List(Of SapConfig) = XmlObject(Of SapConfig).LoadAll()

        For Each items As SapConfig In pDisabledSapConfigs
            ' Records are excluded by GUID, so the disabled entries need not be the same instances
            ' as the loaded ones. pDisabledSapConfigs must not be Nothing, because For Each over
            ' Nothing throws.
            sapConfigList.RemoveAll(Function(x) x.GUID = items.GUID)
        Next

        DataGridViewSapConfigs.DataSource = sapConfigList

        ' Blocks until one of the handlers closes the form.
        MyBase.ShowDialog()

        If _canceled Then
            result = Nothing
        Else
            result = returnSapConfig
        End If

        Return result
    End Function

    Private Function GetSelectedItem() As SapConfig
        If Not IsNothing(DataGridViewSapConfigs.SelectedRows) AndAlso DataGridViewSapConfigs.SelectedRows.Count > 0 Then
            Dim selected As DataGridViewRow = DataGridViewSapConfigs.SelectedRows(0)
            Dim item As SapConfig = selected.DataBoundItem
            Return item
        ElseIf Not IsNothing(DataGridViewSapConfigs.SelectedCells) AndAlso DataGridViewSapConfigs.SelectedCells.Count > 0 Then
            Dim item As SapConfig = DataGridViewSapConfigs.Rows(DataGridViewSapConfigs.SelectedCells(0).RowIndex).DataBoundItem
            Return item
        End If

        Return Nothing
    End Function

    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        Dim ResultSapConfig As SapConfig = GetSelectedItem()

        ' With nothing selected the click is ignored and the dialog stays open.
        If Not IsNothing(ResultSapConfig) Then
            returnSapConfig = ResultSapConfig
            _canceled = False
            Me.Close()
        End If
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub

    Private Sub DataGridViewSapConfigs_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewSapConfigs.CellDoubleClick
        ' RowIndex is -1 for the column header, which has no bound record.
        If e.RowIndex <> -1 Then
            returnSapConfig = DataGridViewSapConfigs.Rows(e.RowIndex).DataBoundItem
            _canceled = False
            Me.Close()
        End If
    End Sub
End Class
