''' <summary>
''' Edits one GUI scripting: name, status-bar time-out, SAP Logon entry and login, comment, and one
''' tab per script (the screen it runs on and its recorded commands). Changes reach the object only
''' on Save.
''' </summary>
Public Class FormGuiScriptingAlter
    Private _guiScripting As clsGuiScripting = Nothing
    ''' <summary>
    ''' Starts as True, so closing the window any way other than Save returns Nothing.
    ''' </summary>
    Private _canceled As Boolean = True

    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)

    ''' <summary>
    ''' Returns the edited GUI scripting after Save, Nothing otherwise. A Nothing argument edits a
    ''' new one named "GuiScriptingN"; pNew with an object (guided configuration) keeps that object.
    ''' </summary>
    Public Overloads Function ShowDialog(pGuiScripting As clsGuiScripting, Optional pNew As Boolean = False) As clsGuiScripting
        _guiScripting = If(pGuiScripting, New clsGuiScripting)
        If String.IsNullOrEmpty(_guiScripting.GuiScriptingName) Then _guiScripting.GuiScriptingName = NextName("GuiScripting", XmlObject(Of clsGuiScripting).LoadAll().Select(Function(x) x.GuiScriptingName))
        RichTextBoxGuiScriptingName.Text = _guiScripting.GuiScriptingName
        RichTextBoxTimeOut.Text = _guiScripting.TimeOut
        CheckBoxAutoLogin.Checked = _guiScripting.AutoLogin
        RichTextBoxSystemString.Text = _guiScripting.SystemString
        RichTextBoxLoginName.Text = _guiScripting.LoginName
        TextBoxLoginPassword.Text = _guiScripting.LoginPassword
        RichTextBoxComment.Text = _guiScripting.Comment
        ' Each tab edits a copy of its script, so Cancel leaves the scripts as they were.
        For Each lScript In _guiScripting.Scripts
            AddTabPage(New clsGuiScripting.GuiScript(lScript) With {
                .Program = lScript.Program, .CheckProgram = lScript.CheckProgram, .InvertProgram = lScript.InvertProgram,
                .ScreenNumber = lScript.ScreenNumber, .CheckScreenNumber = lScript.CheckScreenNumber, .InvertScreenNumber = lScript.InvertScreenNumber,
                .Active = lScript.Active, .TimeOut = lScript.TimeOut})
        Next
        If TabControlScripts.TabPages.Count = 0 Then AddTabPage(New clsGuiScripting.GuiScript With {.Active = True})

        MyBase.ShowDialog()

        If _canceled Then
            Return Nothing
        End If
        _guiScripting.GuiScriptingName = RichTextBoxGuiScriptingName.Text
        _guiScripting.TimeOut = CInt(Val(RichTextBoxTimeOut.Text))
        _guiScripting.AutoLogin = CheckBoxAutoLogin.Checked
        _guiScripting.SystemString = RichTextBoxSystemString.Text
        _guiScripting.LoginName = RichTextBoxLoginName.Text
        _guiScripting.LoginPassword = TextBoxLoginPassword.Text
        _guiScripting.Comment = RichTextBoxComment.Text
        Dim lScripts As New List(Of clsGuiScripting.GuiScript)
        For Each lPage As TabPage In TabControlScripts.TabPages
            lScripts.Add(GetScriptFromTabPage(lPage))
        Next
        _guiScripting.Scripts = lScripts
        Return _guiScripting
    End Function

    Private Function GetScriptFromTabPage(pTabPage As TabPage) As clsGuiScripting.GuiScript
        Dim result As clsGuiScripting.GuiScript = pTabPage.Tag
        With result
            .Program = pTabPage.Controls("TextBoxProgram").Text
            .CheckProgram = DirectCast(pTabPage.Controls("CheckBoxCheckProgram"), CheckBox).Checked
            .InvertProgram = DirectCast(pTabPage.Controls("CheckBoxInvertProgram"), CheckBox).Checked
            .ScreenNumber = pTabPage.Controls("TextBoxScreenNumber").Text
            .CheckScreenNumber = DirectCast(pTabPage.Controls("CheckBoxCheckScreenNumber"), CheckBox).Checked
            .InvertScreenNumber = DirectCast(pTabPage.Controls("CheckBoxInvertScreenNumber"), CheckBox).Checked
            .Active = DirectCast(pTabPage.Controls("CheckBoxActive"), CheckBox).Checked
        End With
        Return result
    End Function

    ''' <summary>
    ''' Titles are positional: after deleting "Script 1" the former "Script 2" becomes "Script 1".
    ''' </summary>
    Private Sub RenameTabPages()
        For i As Integer = 0 To TabControlScripts.TabPages.Count - 1
            TabControlScripts.TabPages(i).Text = "Script " & (i + 1).ToString
        Next
    End Sub

    Private Sub AddControl(pTabPage As TabPage, pControl As Control, pName As String, pText As String, pX As Integer, pY As Integer)
        pControl.Name = pName
        pControl.Text = pText
        pControl.Location = New Point(pX, pY)
        If TypeOf pControl Is Label OrElse TypeOf pControl Is CheckBox Then pControl.AutoSize = True
        pTabPage.Controls.Add(pControl)
    End Sub

    ''' <summary>
    ''' The page keeps its script in Tag; the command grid edits that script's command list.
    ''' </summary>
    Private Function AddTabPage(pScript As clsGuiScripting.GuiScript) As TabPage
        Dim result As New TabPage With {.Tag = pScript}
        ' Added first, so the page has its size before the grid is anchored in it.
        TabControlScripts.TabPages.Add(result)
        RenameTabPages()
        AddControl(result, New Label, "LabelProgram", "Program:", 10, 13)
        AddControl(result, New TextBox With {.Width = 200}, "TextBoxProgram", pScript.Program, 110, 10)
        AddControl(result, New CheckBox With {.Checked = pScript.CheckProgram}, "CheckBoxCheckProgram", "check", 320, 10)
        AddControl(result, New CheckBox With {.Checked = pScript.InvertProgram}, "CheckBoxInvertProgram", "invert", 390, 10)
        AddControl(result, New Label, "LabelScreenNumber", "Screen:", 10, 39)
        AddControl(result, New TextBox With {.Width = 200}, "TextBoxScreenNumber", pScript.ScreenNumber, 110, 36)
        AddControl(result, New CheckBox With {.Checked = pScript.CheckScreenNumber}, "CheckBoxCheckScreenNumber", "check", 320, 36)
        AddControl(result, New CheckBox With {.Checked = pScript.InvertScreenNumber}, "CheckBoxInvertScreenNumber", "invert", 390, 36)
        AddControl(result, New CheckBox With {.Checked = pScript.Active}, "CheckBoxActive", "Active", 110, 62)

        Dim buttonSapInfo As New Button With {.Width = 150}
        AddControl(result, buttonSapInfo, "ButtonGetSapInfo", "Get SAP Info", 470, 8)
        AddHandler buttonSapInfo.Click, AddressOf ButtonGetSapInfo_Click
        Dim buttonRecording As New Button With {.Width = 150}
        AddControl(result, buttonRecording, "ButtonLoadRecording", "Load Recording (.vbs)", 470, 34)
        AddHandler buttonRecording.Click, AddressOf ButtonLoadRecording_Click
        Dim buttonCommand As New Button With {.Width = 110}
        AddControl(result, buttonCommand, "ButtonAddCommand", "Add Command", 630, 34)
        AddHandler buttonCommand.Click, AddressOf ButtonAddCommand_Click

        Dim grid As New DataGridView With {.AutoGenerateColumns = False, .AllowUserToAddRows = False, .Size = New Size(result.ClientSize.Width - 20, result.ClientSize.Height - 98), .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right}
        For Each lProperty In {"Position", "Identifier", "Method", "Value", "Parameters", "Offset", "Length"}
            grid.Columns.Add(New DataGridViewTextBoxColumn With {.Name = lProperty, .HeaderText = lProperty, .DataPropertyName = If(lProperty = "Parameters", "", lProperty)})
        Next
        AddHandler grid.CellFormatting, AddressOf DataGridViewCommands_CellFormatting
        AddHandler grid.CellValueChanged, AddressOf DataGridViewCommands_CellValueChanged
        AddControl(result, grid, "DataGridViewCommands", "", 10, 88)
        ShowCommands(grid, pScript)
        Return result
    End Function

    ''' <summary>
    ''' The grid edits the script's command list itself; Del removes the selected row from it.
    ''' </summary>
    Private Sub ShowCommands(pGrid As DataGridView, pScript As clsGuiScripting.GuiScript)
        pGrid.DataSource = New ComponentModel.BindingList(Of clsGuiScripting.GuiScriptCommand)(pScript.ScriptCommands)
        pGrid.AutoResizeColumns()
    End Sub

    Private Sub ButtonAddCommand_Click(sender As Object, e As EventArgs)
        Dim lPage As TabPage = CType(sender, Button).Parent
        Dim lScript As clsGuiScripting.GuiScript = lPage.Tag
        lScript.ScriptCommands.Add(New clsGuiScripting.GuiScriptCommand With {.Position = lScript.ScriptCommands.Count, .Param = {String.Empty}})
        ShowCommands(lPage.Controls("DataGridViewCommands"), lScript)
    End Sub

    ''' <summary>
    ''' The Parameters column shows and edits Param as comma-separated text, e.g. "0, X".
    ''' </summary>
    Private Sub DataGridViewCommands_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
        Dim grid As DataGridView = sender
        If grid.Columns(e.ColumnIndex).Name = "Parameters" AndAlso TypeOf grid.Rows(e.RowIndex).DataBoundItem Is clsGuiScripting.GuiScriptCommand Then
            e.Value = DirectCast(grid.Rows(e.RowIndex).DataBoundItem, clsGuiScripting.GuiScriptCommand).ParamString
            e.FormattingApplied = True
        End If
    End Sub

    Private Sub DataGridViewCommands_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
        Dim grid As DataGridView = sender
        If e.RowIndex >= 0 AndAlso grid.Columns(e.ColumnIndex).Name = "Parameters" AndAlso TypeOf grid.Rows(e.RowIndex).DataBoundItem Is clsGuiScripting.GuiScriptCommand Then
            DirectCast(grid.Rows(e.RowIndex).DataBoundItem, clsGuiScripting.GuiScriptCommand).Param = CStr(grid.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "").Split(","c).Select(Function(x) x.Trim).ToArray()
        End If
    End Sub

    ''' <summary>
    ''' Fills program and screen of the selected tab from the SAP session the user picks.
    ''' </summary>
    Private Sub ButtonGetSapInfo_Click(sender As Object, e As EventArgs)
        Try
            Dim frmGetSapInfo As New FormGetSapInfo
            Dim result As FormGetSapInfo.SapInfoContainer = frmGetSapInfo.ShowDialog()
            If IsNothing(result) Then
                MsgBox("No Sap Info selected.")
            Else
                With CType(sender, Button).Parent
                    .Controls("TextBoxProgram").Text = result.Program
                    .Controls("TextBoxScreenNumber").Text = result.ScreenNumber
                End With
            End If
        Catch ex As Exception
            MsgBox("An error occured. Please make sure that SAPGUI is running and accessible.")
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the commands of the tab with those of a recorded SAP GUI script (.vbs).
    ''' </summary>
    Private Sub ButtonLoadRecording_Click(sender As Object, e As EventArgs)
        Dim dialog As New OpenFileDialog
        dialog.Filter = "SAP GUI Script|*.vbs|All Files|*.*"
        If dialog.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim lPage As TabPage = CType(sender, Button).Parent
        Dim lScript As clsGuiScripting.GuiScript = lPage.Tag
        Dim lRecording As New clsGuiScripting
        Try
            lRecording.InterpretFile(dialog.FileName, 0, True)
        Catch ex As Exception
            MsgBox("The recording could not be read: " & ex.Message)
            Exit Sub
        End Try
        lScript.ScriptCommands.Clear()
        lScript.ScriptCommands.AddRange(lRecording.Scripts(0).ScriptCommands)
        ShowCommands(lPage.Controls("DataGridViewCommands"), lScript)
    End Sub

    Private Sub ButtonAddScript_Click(sender As Object, e As EventArgs) Handles ButtonAddScript.Click
        TabControlScripts.SelectedTab = AddTabPage(New clsGuiScripting.GuiScript With {.Active = True})
    End Sub

    Private Sub ButtonDeleteScript_Click(sender As Object, e As EventArgs) Handles ButtonDeleteScript.Click
        If TabControlScripts.TabPages.Count > 0 Then
            TabControlScripts.TabPages.RemoveAt(TabControlScripts.SelectedIndex)
            RenameTabPages()
        End If
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        For Each lPage As TabPage In TabControlScripts.TabPages
            Dim grid As DataGridView = lPage.Controls("DataGridViewCommands")
            grid.EndEdit()
            ' An added command left without an element is dropped.
            DirectCast(lPage.Tag, clsGuiScripting.GuiScript).ScriptCommands.RemoveAll(Function(x) String.IsNullOrEmpty(x.Identifier))
        Next
        RaiseEvent ItemChanged(Me, EventArgs.Empty)
        _canceled = False
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub
End Class
