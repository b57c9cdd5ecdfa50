' Lists the stored SapConfig records in a grid and lets the user create, edit and delete them.
' Every change goes through XmlObject(Of SapConfig): new and edited records come back from
' FormSapConfigAlter and are saved, and deletions remove the selected record. Each action ends by
' reloading the grid through RefreshItems. Successful saves and deletions raise ItemChanged so an
' owner can react. GetSelectedItem is the shared way to read the current record, whether a whole
' row or only a cell is selected.
Imports ScanTX.Sap

Public Class FormSapConfigList
    Private _sapConfigList As List(Of Sap.SapConfig)
    ''' <summary>
    ''' Raised after a record has been saved or deleted, before the grid is reloaded.
    ''' </summary>
    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)

    Private Sub FormSapConfigList_Load(sender As Object, e As EventArgs) Handles Me.Load
        RefreshItems()
    End Sub

    Private Sub RefreshItems()
        ' The selection is read before rebinding, because replacing the DataSource rebuilds the
        ' grid's rows.
        Dim selectedSapConfig As SapConfig = GetSelectedItem()

        _sapConfigList = XmlObject(Of SapConfig).LoadAll()
        DataGridViewActivityOverview.DataSource = _sapConfigList

        Dim prev As Integer = -1
        If Not IsNothing(selectedSapConfig) Then
            For idx As Integer = 0 To _sapConfigList.Count - 1 Step 1
                ' Records are matched by GUID rather than by reference, because the grid is now
                ' bound to a newly loaded list; the matching row's first cell is selected again.
                If _sapConfigList(idx).GUID = selectedSapConfig.GUID Then
                    DataGridViewActivityOverview.Rows(idx).Cells(0).Selected = True
                End If
            Next
        ElseIf DataGridViewActivityOverview.Rows.Count > 0 And prev > -1 Then
            DataGridViewActivityOverview.Rows(prev).Selected = True
        End If
    End Sub

    Private Function GetSelectedItem() As SapConfig
        ' A fully selected row wins; otherwise the row of the first selected cell is used, so a
        ' single clicked cell still counts as a selection. Returns Nothing when neither exists.
        If Not IsNothing(DataGridViewActivityOverview.SelectedRows) AndAlso DataGridViewActivityOverview.SelectedRows.Count > 0 Then
            Dim selected As DataGridViewRow = DataGridViewActivityOverview.SelectedRows(0)
            Dim item As SapConfig = selected.DataBoundItem
            Return item
        ElseIf Not IsNothing(DataGridViewActivityOverview.SelectedCells) AndAlso DataGridViewActivityOverview.SelectedCells.Count > 0 Then
            Dim item As SapConfig = DataGridViewActivityOverview.Rows(DataGridViewActivityOverview.SelectedCells(0).RowIndex).DataBoundItem
            Return item
        End If

        Return Nothing
    End Function

    Private Function DeleteSelectedItem() As Boolean
        Dim selectedItem As SapConfig = GetSelectedItem()

        If Not IsNothing(selectedItem) Then
            ' Returns whatever Delete reports. With no selection nothing is deleted and False is
            ' returned, which the click handler shows as a failure.
            Return XmlObject(Of SapConfig).Delete(selectedItem)
        End If

        Return False
    End Function

    Private Sub ButtonDeleteSelectedSapConfig_Click(sender As Object, e As EventArgs) Handles ButtonDeleteSelectedSapConfig.Click
        If DeleteSelectedItem() Then
            RaiseEvent ItemChanged(Me, EventArgs.Empty)
            ' The grid is reloaded on both paths so it matches the stored records after the
            ' attempt.
            RefreshItems()
            MsgBox("Deletion successful.")
        Else
            RefreshItems()
            MsgBox("Deletion failed.")
        End If
    End Sub

    Private Sub ButtonEditSapConfig_Click(sender As Object, e As EventArgs) Handles ButtonEditSapConfig.Click
        Dim frmSapConfigAlter As FormSapConfigAlter = New FormSapConfigAlter()
        Dim selectedItem As SapConfig
        Dim resultItem As SapConfig

        Dim selected As SapConfig = GetSelectedItem()

        If IsNothing(selected) Then
            MsgBox("No SapConfig selected.")
            Exit Sub
        Else
            selectedItem = selected
        End If

        ' Only a non-Nothing result is saved and announced; the grid is reloaded either way.
        resultItem = frmSapConfigAlter.ShowDialog(selectedItem, False)

        If Not IsNothing(resultItem) Then
            XmlObject(Of SapConfig).Save(resultItem)
            RaiseEvent ItemChanged(Me, EventArgs.Empty)
        End If

        RefreshItems()
    End Sub

    Private Sub ButtonNewSapConfig_Click(sender As Object, e As EventArgs) Handles ButtonNewSapConfig.Click
        Dim frmSapConfigAlter As FormSapConfigAlter = New FormSapConfigAlter()
        Dim selectedItem As SapConfig = New SapConfig()
        Dim resultItem As SapConfig
        ' Pre-fills a unique default name before the edit form opens.
        selectedItem.ConfigName = SetNewName()

        resultItem = frmSapConfigAlter.ShowDialog(selectedItem, False)
        If Not IsNothing(resultItem) Then
            XmlObject(Of SapConfig).Save(resultItem)
            RaiseEvent ItemChanged(Me, EventArgs.Empty)
        End If
        RefreshItems()
    End Sub

    Private Sub DataGridViewActivityOverview_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridViewActivityOverview.KeyUp
        If e.KeyCode = Keys.Delete Then
            ' Reuses the delete button handler; that handler does not read its sender or event
            ' arguments, so Nothing is passed.
            ButtonDeleteSelectedSapConfig_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Function SetNewName() As String
        ' Finds the smallest suffix n, starting at 1, for which "Login Config" followed directly
        ' by n (no space) matches no stored ConfigName.
        Dim SapConfigList As List(Of SapConfig) = XmlObject(Of SapConfig).LoadAll()
        Dim Name As String = "Login Config"
        Dim idx As Integer = 1

        For ix As Integer = 0 To SapConfigList.Count - 1 Step 1
            If Name & idx.ToString() = SapConfigList(ix).ConfigName Then
                idx += 1
                ' Restarts the scan after each collision, since Next raises ix back to 0. Example:
                ' with "Login Config1" and "Login Config2" stored, idx rises to 2 and then 3, and
                ' "Login Config3" is returned whatever their order in the list.
                ix = -1
            End If
        Next
        Return Name & idx.ToString()
    End Function

End Class
