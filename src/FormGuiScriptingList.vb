''' <summary>
''' Lists stored GUI scripting entries in a grid and lets the user create, edit, copy and delete
''' them. Every change is persisted through XmlObject(Of clsGuiScripting). ItemChanged is then
''' raised so listeners can react. RefreshItems reloads the whole list from the store and restores
''' the previous selection by GUID. Create, edit and copy each open FormGuiScriptingAlter modally
''' and save only when it returns an object.
''' </summary>
Public Class FormGuiScriptingList
    ''' <summary>
    ''' Replaced wholesale by each RefreshItems call; it is the grid's data source, so grid row i
    ''' shows list entry i.
    ''' </summary>
    Private _guiScriptingList As List(Of clsGuiScripting)

    Protected Friend Delegate Sub ItemChangedEventHandler(sender As Object, e As EventArgs)

    Protected Friend Event ItemChanged As ItemChangedEventHandler


    ''' <summary>
    ''' Remembers the selected entry before reloading, because assigning a new data source rebuilds
    ''' the rows and drops the selection. The match is by GUID rather than by reference: if the
    ''' remembered GUID is found at index 2, the first cell of row 2 is selected.
    ''' </summary>
    Private Sub RefreshItems()
        Dim tmpGuiScripting As clsGuiScripting

        tmpGuiScripting = GetSelectedItem()

        _guiScriptingList = XmlObject(Of clsGuiScripting).LoadAll()
        DataGridViewGuiScriptings.DataSource = _guiScriptingList

        ' When nothing was selected, or the remembered GUID is no longer in the reloaded list, no
        ' row is selected explicitly.
        If Not IsNothing(tmpGuiScripting) Then
            For i = 0 To _guiScriptingList.Count - 1
                If Not IsNothing(_guiScriptingList(i)) AndAlso _guiScriptingList(i).GUID = tmpGuiScripting.GUID Then
                    DataGridViewGuiScriptings.Rows(i).Cells(0).Selected = True
                    Exit For
                End If
            Next
        End If

        DataGridViewGuiScriptings.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' Works in both full-row and cell selection modes: a selected row wins, otherwise the row of
    ''' the first selected cell is used; returns Nothing when the grid has no selection.
    ''' </summary>
    Private Function GetSelectedItem() As clsGuiScripting
        If Not IsNothing(DataGridViewGuiScriptings.SelectedRows) AndAlso DataGridViewGuiScriptings.SelectedRows.Count > 0 Then
            Return DirectCast(DataGridViewGuiScriptings.SelectedRows(0).DataBoundItem, clsGuiScripting)
        ElseIf Not IsNothing(DataGridViewGuiScriptings.SelectedCells) AndAlso DataGridViewGuiScriptings.SelectedCells.Count > 0 Then
            Return DirectCast(DataGridViewGuiScriptings.Rows(DataGridViewGuiScriptings.SelectedCells(0).RowIndex).DataBoundItem, clsGuiScripting)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns False without touching the store when nothing is selected, otherwise whatever Delete
    ''' reports.
    ''' </summary>
    Private Function DeleteSelectedItem() As Boolean
        Dim xGuiScripting As clsGuiScripting

        xGuiScripting = GetSelectedItem()
        If Not IsNothing(xGuiScripting) Then
            Return XmlObject(Of clsGuiScripting).Delete(xGuiScripting)
        Else
            Return False
        End If
    End Function

    Private Sub FormGuiScriptingList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshItems()
    End Sub

    Private Sub ButtonNewGuiScripting_Click(sender As Object, e As EventArgs) Handles ButtonNewGuiScripting.Click
        Dim xFormGuiScripting As FormGuiScriptingAlter
        Dim xGuiScripting As clsGuiScripting

        xFormGuiScripting = New FormGuiScriptingAlter
        ' A Nothing result means the dialog was not confirmed, so nothing is saved and no event is
        ' raised.
        xGuiScripting = xFormGuiScripting.ShowDialog(New clsGuiScripting(), False)

        If Not IsNothing(xGuiScripting) Then
            XmlObject(Of clsGuiScripting).Save(xGuiScripting)
            ' Listeners are told after the save completes, before this grid reloads.
            RaiseEvent ItemChanged(Me, EventArgs.Empty)
            RefreshItems()
        End If
    End Sub

    Private Sub ButtonDeleteSelectedGuiScripting_Click(sender As Object, e As EventArgs) Handles ButtonDeleteSelectedGuiScripting.Click
        ' The grid is reloaded on both outcomes so it shows what the store holds, but ItemChanged
        ' is raised only when Delete reports success.
        If DeleteSelectedItem() Then
            RaiseEvent ItemChanged(Me, EventArgs.Empty)
            RefreshItems()
            MsgBox("Deletion successful.")
        Else
            RefreshItems()
            MsgBox("Deletion failed.")
        End If
    End Sub

    Private Sub ButtonEditGuiScripting_Click(sender As Object, e As EventArgs) Handles ButtonEditGuiScripting.Click
        Dim xFormGuiScripting As FormGuiScriptingAlter
        Dim xGuiScripting As clsGuiScripting

        xGuiScripting = GetSelectedItem()
        If IsNothing(xGuiScripting) Then
            MsgBox("No GuiScripting selected.")
        Else
            xFormGuiScripting = New FormGuiScriptingAlter
            xGuiScripting = xFormGuiScripting.ShowDialog(xGuiScripting, False)

            If Not IsNothing(xGuiScripting) Then
                XmlObject(Of clsGuiScripting).Save(xGuiScripting)
                RaiseEvent ItemChanged(Me, EventArgs.Empty)
            End If

            ' Reloads whether or not the dialog returned an entry, so the grid reflects the stored
            ' state afterwards.
            RefreshItems()
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub btnCopyScript_Click(sender As Object, e As EventArgs) Handles btnCopyScript.Click
        Dim xFormGuiScripting As FormGuiScriptingAlter
        Dim xGuiScripting As clsGuiScripting
        Dim xGuiScriptingCopy As clsGuiScripting

        If IsNothing(GetSelectedItem()) Then
            MsgBox("No GuiScripting selected.")
            Exit Sub
        End If

        xFormGuiScripting = New FormGuiScriptingAlter
        ' Builds a fresh entry and copies the fields one by one instead of passing the selected
        ' object, so the GUID is left as New sets it; the name gets an N suffix, turning Alpha
        ' into AlphaN.
        xGuiScriptingCopy = New clsGuiScripting
        xGuiScriptingCopy.Scripts = GetSelectedItem.Scripts
        xGuiScriptingCopy.TimeOut = GetSelectedItem.TimeOut
        xGuiScriptingCopy.SystemString = GetSelectedItem.SystemString
        xGuiScriptingCopy.AutoLogin = GetSelectedItem.AutoLogin
        xGuiScriptingCopy.LoginName = GetSelectedItem.LoginName
        xGuiScriptingCopy.LoginPassword = GetSelectedItem.LoginPassword
        xGuiScriptingCopy.GuiScriptingName = GetSelectedItem.GuiScriptingName + "N"
        xGuiScripting = xFormGuiScripting.ShowDialog(xGuiScriptingCopy, False)

        If Not IsNothing(xGuiScripting) Then
            XmlObject(Of clsGuiScripting).Save(xGuiScripting)
            RaiseEvent ItemChanged(Me, EventArgs.Empty)
            RefreshItems()
        End If

    End Sub
End Class
