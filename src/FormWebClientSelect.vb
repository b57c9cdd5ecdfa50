' Lets the user pick one web client from all stored ones, minus those passed in as disabled, and
' returns it from a modal dialog. The ShowDialog overload binds the filtered list to the grid,
' blocks on the base dialog, then reads two fields set by the select and double-click handlers;
' _canceled starts True, so closing the window any other way returns Nothing.
Imports System.Xml.Serialization

Public Class FormWebClientSelect

    Private _canceled As Boolean = True
    Private returnWebService As clsWebClient = Nothing

    Public Overloads Function ShowDialog(pDisabledWebServices As List(Of clsWebClient)) As clsWebClient

        Dim webServiceList As List(Of clsWebClient) = XmlObject(Of clsWebClient).LoadAll

        ' Matching is by GUID, so every stored client sharing a disabled client's GUID is removed.
        For Each item In pDisabledWebServices
            webServiceList.RemoveAll(Function(x) x.GUID = item.GUID)
        Next

        DataGridView1.DataSource = webServiceList
        Me.ShowDialog()

        If _canceled Then
            Return Nothing
        Else
            Return returnWebService
        End If
    End Function

    Private Sub FormWebServiceSelect_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.DataGridView1.AutoResizeColumns()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub

    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        Dim selectedItem As clsWebClient = GetSelectedItem()

        If Not IsNothing(selectedItem) Then
            returnWebService = selectedItem
            _canceled = False
            Me.Close()
        Else
            MsgBox("No WebService selected.")
        End If

    End Sub

    ''' <summary>
    ''' Prefers the first selected full row, otherwise the row of the first selected cell, and
    ''' returns Nothing when nothing is selected.
    ''' </summary>
    Private Function GetSelectedItem() As clsWebClient

        'check if rows are selected
        If Not IsNothing(DataGridView1.SelectedRows) AndAlso DataGridView1.SelectedRows.Count > 0 Then
            Return DirectCast(DataGridView1.SelectedRows(0).DataBoundItem, clsWebClient)
        ElseIf Not IsNothing(DataGridView1.SelectedCells) AndAlso DataGridView1.SelectedCells.Count > 0 Then
            Return DirectCast(DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).DataBoundItem, clsWebClient)
        Else
            Return Nothing
        End If

    End Function
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Row index -1 is the header row, so double-clicking it selects nothing.
        If e.RowIndex <> -1 Then
            returnWebService = DirectCast(DataGridView1.Rows(e.RowIndex).DataBoundItem, clsWebClient)
            _canceled = False
            Me.Close()
        End If

    End Sub

End Class
