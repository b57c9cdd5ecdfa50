''' <summary>
''' Lets the user pick one stored PowerShell script from a grid. ShowDialog loads all saved scripts,
''' drops those whose GUID matches an excluded script, binds the rest and blocks until the form
''' closes, returning the chosen script or Nothing. The Select button and a row double-click both
''' store the script and clear the cancel flag before closing; closing any other way leaves the flag
''' at True.
''' </summary>
Public Class FormPowerShellScriptSelect
    ''' <summary>
    ''' Starts True so that closing through the window frame also makes ShowDialog return Nothing.
    ''' </summary>
    Private _canceled As Boolean = True
    Private returnPowerShellScript As clsScript = Nothing
    Private powershellScripts As List(Of clsScript) = Nothing
    Public Overloads Function ShowDialog(pDisabledPowerShellScripts As List(Of clsScript)) As clsScript
        Me.powershellScripts = XmlObject(Of clsScript).LoadAll
        For Each item In pDisabledPowerShellScripts
            ' Removes every loaded script sharing this item's GUID, so duplicates are excluded
            ' too.
            powershellScripts.RemoveAll(Function(x As clsScript) x.GUID = item.GUID)
        Next
        Me.DataGridView1.DataSource = powershellScripts
        Call MyBase.ShowDialog()
        If _canceled Then
            Return Nothing
        Else
            Return returnPowerShellScript
        End If
    End Function

    Private Sub FormPowerShellScriptSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load fires during MyBase.ShowDialog, after the list was filtered, so the rebinding shows
        ' only the remaining scripts.
        Call RefreshItems()
    End Sub

    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        Dim vItem As clsScript = GetSelectedItem()
        If IsNothing(vItem) = False Then
            returnPowerShellScript = vItem
            _canceled = False
            Me.Close()
        Else
            MsgBox("No PowerShell Script selected.")
        End If
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        _canceled = True
        Me.Close()
    End Sub


    Private Function GetSelectedItem() As clsScript
        If IsNothing(DataGridView1.SelectedRows) = False AndAlso DataGridView1.SelectedRows.Count > 0 Then
            Return DirectCast(Me.DataGridView1.SelectedRows(0).DataBoundItem, clsScript)
        ElseIf IsNothing(DataGridView1.SelectedCells) = False AndAlso DataGridView1.SelectedCells.Count > 0 Then
            Return DirectCast(Me.DataGridView1.Rows(Me.DataGridView1.SelectedCells(0).RowIndex).DataBoundItem, clsScript)
        Else
            Return Nothing
        End If

    End Function

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' RowIndex -1 is the column header, so double-clicking it selects nothing.
        If e.RowIndex <> -1 Then
            returnPowerShellScript = DirectCast(Me.DataGridView1.Rows(e.RowIndex).DataBoundItem, clsScript)
            _canceled = False
            Me.Close()
        End If
    End Sub

    Private Sub RefreshItems()
        With Me.DataGridView1
            ' Bindings are cleared and the source nulled before reassigning, so the grid
            ' regenerates its columns from the list.
            .DataBindings.Clear()
            .DataSource = Nothing
            .DataMember = Nothing
            .DataSource = Me.powershellScripts
            .AutoResizeColumns()
        End With
    End Sub


End Class
