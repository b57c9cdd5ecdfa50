''' <summary>
''' Lists configuration parameters in a grid and lets the user add, edit and delete them, with each
''' stored through XmlObject(Of clsConfigParameter). Every change path works the same way: it saves
''' or deletes through that store, raises ItemChanged only when that succeeds, and then calls
''' RefreshItems. RefreshItems reloads the whole list and rebinds the grid. The grid holds the only
''' record of the selection: GetSelectedItem reads it, and RefreshItems restores it by GUID after
''' reloading.
''' </summary>
Public Class FormConfigPList
    Private _configPList As List(Of clsConfigParameter)

    Protected Friend Event ItemChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Overloads Sub Show()
        MyBase.Show()
    End Sub

#Region "Form Events"
    Private Sub FormParameterList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshItems()
    End Sub

#Region "Buttons"
    Private Sub ButtonNewParameter_Click(sender As Object, e As EventArgs) Handles ButtonNewParameter.Click
        Dim newItem As New formConfigParameter
        Dim item As clsConfigParameter
        ' Passing Nothing opens the dialog empty for a new parameter. A Nothing result skips both
        ' the save and the event.
        item = newItem.ShowDialog(CType(Nothing, clsConfigParameter))
        If Not IsNothing(item) Then
            XmlObject(Of clsConfigParameter).Save(item)
            RaiseEvent ItemChanged(Me, EventArgs.Empty)
        End If
        ' Runs even when nothing was saved, so the grid always mirrors the store.
        RefreshItems()
    End Sub

    Private Sub ButtonEditParameter_Click(sender As Object, e As EventArgs) Handles ButtonEditParameter.Click
        Dim currentItemForm As New formConfigParameter
        Dim currentItem As clsConfigParameter
        currentItem = GetSelectedItem()

        If IsNothing(currentItem) Then
            MsgBox("No Parameter selected.")
            Exit Sub
        End If

        Dim item As clsConfigParameter
        item = currentItemForm.ShowDialog(currentItem)
        If Not IsNothing(item) Then
            XmlObject(Of clsConfigParameter).Save(item)
            RaiseEvent ItemChanged(Me, EventArgs.Empty)
        End If
        RefreshItems()
    End Sub

    Private Sub ButtonDeleteSelectedParameter_Click(sender As Object, e As EventArgs) Handles ButtonDeleteSelectedParameter.Click
        If DeleteSelectedItem() Then
            RaiseEvent ItemChanged(Me, EventArgs.Empty)
            MsgBox("Deletion successful.")
        Else
            MsgBox("Deletion failed.")
        End If
        RefreshItems()
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
#End Region
#End Region

#Region "Functions"
    Private Sub RefreshItems()
        ' The selection is captured before the rebind below replaces the grid's rows.
        Dim currentItem As clsConfigParameter = GetSelectedItem()

        _configPList = XmlObject(Of clsConfigParameter).LoadAll()

        Me.DataGridView1.DataSource = _configPList

        If Not IsNothing(currentItem) Then
            For row As Integer = 0 To _configPList.Count - 1
                ' Rows are matched by GUID rather than by object because the list was just
                ' reloaded. ClearSelection runs first so that only this one cell ends up selected.
                If _configPList(row).GUID = currentItem.GUID Then
                    DataGridView1.ClearSelection()
                    DataGridView1.Rows(row).Cells(0).Selected = True
                End If
            Next
        End If

        ' The column layout is reapplied on every refresh. Columns with any other name keep their
        ' default visibility and width.
        For Each column In DataGridView1.Columns
            If column.Name = "ParameterName" Then
                column.Visible = True
                column.Width = 100
            ElseIf column.Name = "ParameterValue" Then
                column.Visible = True
                column.Width = 150
            ElseIf column.Name = "Comment" Then
                column.Visible = False
            End If
        Next
    End Sub

    Private Function GetSelectedItem() As clsConfigParameter
        Dim item As clsConfigParameter
        ' Cell selection is checked second, so a single selected cell, like the one RefreshItems
        ' sets, still yields its row's item.
        If Not IsNothing(DataGridView1.SelectedRows) AndAlso DataGridView1.SelectedRows.Count > 0 Then
            item = DataGridView1.SelectedRows(0).DataBoundItem
        ElseIf Not IsNothing(DataGridView1.SelectedCells.Count) AndAlso DataGridView1.SelectedCells.Count > 0 Then
            item = DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).DataBoundItem
        Else
            item = Nothing
        End If
        Return item
    End Function

    Private Function DeleteSelectedItem() As Boolean
        Dim item As clsConfigParameter = GetSelectedItem()

        If Not IsNothing(item) Then
            Return XmlObject(Of clsConfigParameter).Delete(item)
        End If

        ' No selection counts as a failed deletion, so the handler shows "Deletion failed."
        Return False
    End Function
#End Region

    Private Sub DataGridView1_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyUp
        If e.KeyCode = Keys.Delete Then
            ' The Delete key reuses the button handler. Nothing is safe to pass for sender and e
            ' because that handler reads neither.
            ButtonDeleteSelectedParameter_Click(Nothing, Nothing)
        End If
    End Sub
End Class
