' Provides a modal editor for a list of message-handling entries, one tab per entry, each holding
' a message code, screen and program info, a CMD command, a PowerShell file, a sound file, a
' specific message and an ACK result. ShowDialog builds a tab for every incoming entry with
' AddTabPage, shows the form, and on Save rebuilds a fresh list by reading each tab back through
' GetMessageHandlingFromTabPage. Tabs and the object fields are linked only by control names, so
' AddTabPage and both read/write methods must use the same names. The file and ACK buttons fill a
' tab's fields through helper dialogs, and the Resize handler stretches the selected tab's inputs
' to the tab width.
Imports ScanTX.clsTransaction
Imports System.Runtime.InteropServices
Public Class FormTransactionMessageHandling

    ''' <summary>
    ''' Starts True so that closing the window any way other than Save makes ShowDialog return
    ''' Nothing.
    ''' </summary>
    Private _canceled As Boolean = True
    Private _messageHandlingList As List(Of clsMassageHandling)
    ''' <summary>
    ''' Shared by the two file-picker worker threads and the UI thread: the worker sets these, and
    ''' the click handlers poll them.
    ''' </summary>
    Private finished As Boolean = False
    Private fileName As String = ""
    ''' <summary>
    ''' Loaded once when the form is constructed, and reloaded after the ACK selection dialog
    ''' closes; it is the source of the ACK result choices.
    ''' </summary>
    Private _scannerList As List(Of clsScanner) = XmlObject(Of clsScanner).LoadAll()
    ''' <summary>
    ''' Points at the ACK combo box of the most recently created tab, because AddTabPage reassigns
    ''' it on each call; ACKSetEntries fills whichever box this currently references.
    ''' </summary>
    Private ComboBoxownACKresult As New ComboBox

    ''' <summary>
    ''' Returns a newly built list on Save, or Nothing on cancel; the incoming list is only read to
    ''' create tabs. A Nothing argument is treated as empty, so the form opens with no tabs.
    ''' </summary>
    Public Function ShowDialog(pMessageHandlingList As List(Of clsMassageHandling)) As List(Of clsMassageHandling)
        _messageHandlingList = pMessageHandlingList

        If IsNothing(_messageHandlingList) Then
            _messageHandlingList = New List(Of clsMassageHandling)
        ElseIf _messageHandlingList.Count > 0 Then
            For i As Integer = 0 To _messageHandlingList.Count - 1
                AddTabPage(_messageHandlingList(i))
            Next
        End If

        ' Tabs are created before the form is shown, so the Load event sizes the selected tab's
        ' controls.
        MyBase.ShowDialog()

        If Not _canceled Then
            Return GetAllMessageHandlings()
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Looks up each control by the name AddTabPage gave it; if a name is changed in only one
    ''' place, the lookup returns Nothing and reading Text throws.
    ''' </summary>
    Private Function GetMessageHandlingFromTabPage(pTabPage As TabPage) As clsMassageHandling
        Dim result As New clsMassageHandling
        With result
            .CMDCommand = DirectCast(pTabPage.Controls("TextBoxCmdCommand"), TextBox).Text
            .MessageCode = DirectCast(pTabPage.Controls("TextBoxMessageCode"), TextBox).Text
            .PowerShellFile = DirectCast(pTabPage.Controls("TextBoxPowerShellFile"), TextBox).Text
            .SoundFile = DirectCast(pTabPage.Controls("TextBoxSoundFile"), TextBox).Text
            .GuiScriptDynpro = DirectCast(pTabPage.Controls("TextBoxDynpro"), TextBox).Text
            .GuiScriptProgram = DirectCast(pTabPage.Controls("TextBoxProgram"), TextBox).Text
            .ownMessage = DirectCast(pTabPage.Controls("TextBoxownMess"), TextBox).Text
            ' Reads the combo box Text rather than the selected item, so a value typed in by hand
            ' is saved even if it is not in the list.
            .ACKresult = DirectCast(pTabPage.Controls("ComboBoxACKresult"), ComboBox).Text
        End With
        Return result
    End Function

    ''' <summary>
    ''' Walks the tabs in display order, so the returned list follows the tab order, including any
    ''' deletions made in the dialog.
    ''' </summary>
    Private Function GetAllMessageHandlings() As List(Of clsMassageHandling)
        Dim result As New List(Of clsMassageHandling)
        For i As Integer = 0 To TabControl1.TabPages.Count - 1
            result.Add(GetMessageHandlingFromTabPage(TabControl1.TabPages(i)))
        Next
        Return result
    End Function

    ''' <summary>
    ''' Creates an empty tab first, then copies every field of the entry into the matching named
    ''' control; this is the inverse of GetMessageHandlingFromTabPage.
    ''' </summary>
    Private Function AddTabPage(pMessageHandling As clsMassageHandling) As TabPage
        Dim result As TabPage = AddTabPage()

        DirectCast(result.Controls("TextBoxCmdCommand"), TextBox).Text = pMessageHandling.CMDCommand
        DirectCast(result.Controls("TextBoxMessageCode"), TextBox).Text = pMessageHandling.MessageCode
        DirectCast(result.Controls("TextBoxPowerShellFile"), TextBox).Text = pMessageHandling.PowerShellFile
        DirectCast(result.Controls("TextBoxSoundFile"), TextBox).Text = pMessageHandling.SoundFile
        DirectCast(result.Controls("TextBoxDynpro"), TextBox).Text = pMessageHandling.GuiScriptDynpro
        DirectCast(result.Controls("TextBoxProgram"), TextBox).Text = pMessageHandling.GuiScriptProgram
        DirectCast(result.Controls("TextBoxownMess"), TextBox).Text = pMessageHandling.ownMessage
        DirectCast(result.Controls("ComboBoxACKresult"), ComboBox).Text = pMessageHandling.ACKresult

        Return result
    End Function

    ''' <summary>
    ''' Numbers tabs by position starting at 1; after deleting the second of three tabs, the
    ''' remaining two become "Handling 1" and "Handling 2".
    ''' </summary>
    Private Sub RenameTabPages()
        For i As Integer = 0 To TabControl1.TabPages.Count - 1
            TabControl1.TabPages(i).Text = "Handling " & (i + 1).ToString
        Next
    End Sub

    ''' <summary>
    ''' Builds one tab's controls at fixed coordinates. Rows run top to bottom: message code at Y
    ''' 10, the GuiScripting caption at 38, dynpro at 55, program at 75, then CMD at 110, PowerShell
    ''' at 135, sound at 160, specific message at 185, ACK result at 210, and the SAP info button at
    ''' 250. Each label sits 3 px below its input so the text lines up. Every input starts at X 110.
    ''' </summary>
    Private Function AddTabPage() As TabPage
        Dim result As New TabPage
        'Message Code
        Dim label1 As New Label
        label1.Name = "LabelMessageCode"
        label1.Text = "Message-Code:"
        label1.Location = New Point(10, 13)
        label1.AutoSize = True
        result.Controls.Add(label1)

        Dim textBoxMessageCode As New TextBox
        textBoxMessageCode.Name = "TextBoxMessageCode"
        textBoxMessageCode.Location = New Point(110, 10)
        result.Controls.Add(textBoxMessageCode)

        'CMD Command
        Dim label2 As New Label
        label2.Name = "LabelCmdCommand"
        label2.Text = "CMD-Command:"
        label2.Location = New Point(10, 113)
        label2.AutoSize = True
        result.Controls.Add(label2)

        Dim textBoxCmdCommand As New TextBox
        textBoxCmdCommand.Name = "TextBoxCmdCommand"
        textBoxCmdCommand.Location = New Point(110, 110)
        result.Controls.Add(textBoxCmdCommand)

        'PowerShell File
        Dim label4 As New Label
        label4.Name = "LabelPowerShellFile"
        label4.Text = "PowerShell-File:"
        label4.Location = New Point(10, 138)
        label4.AutoSize = True
        result.Controls.Add(label4)

        Dim textBoxPowerShell As New TextBox
        textBoxPowerShell.Name = "TextBoxPowerShellFile"
        textBoxPowerShell.Location = New Point(110, 135)
        result.Controls.Add(textBoxPowerShell)

        Dim buttonPowerShell As New Button
        buttonPowerShell.Name = "ButtonSearchPowerShellFile"
        buttonPowerShell.Text = "..."
        ' Places the "..." button 10 px right of its text box; the Resize handler repeats this
        ' calculation after widening the box.
        buttonPowerShell.Location = New Point(textBoxPowerShell.Location.X + textBoxPowerShell.Width + 10, textBoxPowerShell.Location.Y)
        buttonPowerShell.Size = New Size(textBoxPowerShell.Height + 5, textBoxPowerShell.Height)
        ' Handlers are attached per tab, and each handler finds its target box through the clicked
        ' button's Parent, which keeps tabs independent.
        AddHandler buttonPowerShell.Click, AddressOf ButtonSearchPowerShellFile_Click
        result.Controls.Add(buttonPowerShell)

        'Sound File
        Dim label3 As New Label
        label3.Name = "LabelSoundFile"
        label3.Text = "Sound-File:"
        label3.Location = New Point(10, 163)
        label3.AutoSize = True
        result.Controls.Add(label3)

        Dim textBoxSoundFile As New TextBox
        textBoxSoundFile.Name = "TextBoxSoundFile"
        textBoxSoundFile.Location = New Point(110, 160)
        result.Controls.Add(textBoxSoundFile)

        Dim buttonSoundFile As New Button
        buttonSoundFile.Name = "ButtonSearchSoundFile"
        buttonSoundFile.Text = "..."
        buttonSoundFile.Location = New Point(textBoxSoundFile.Location.X + textBoxSoundFile.Width + 10, 160)
        buttonSoundFile.Size = New Size(textBoxSoundFile.Height + 5, textBoxSoundFile.Height)
        AddHandler buttonSoundFile.Click, AddressOf ButtonSearchSoundFile_Click
        result.Controls.Add(buttonSoundFile)

        'SAP-Info
        Dim buttonSapInfo As New Button
        buttonSapInfo.Name = "ButtonMessageCode"
        buttonSapInfo.Text = "Get SAP Info"
        buttonSapInfo.Location = New Point(10, 250)
        buttonSapInfo.Width = 100
        AddHandler buttonSapInfo.Click, AddressOf ButtonMessageCode_Click
        result.Controls.Add(buttonSapInfo)

        'SAP GUI Scripting
        Dim label6 As New Label
        label6.Name = "LabelGuiScriptingInfo"
        label6.Text = "Additional Info (GuiScripting only)"
        label6.Location = New Point(10, 38)
        label6.AutoSize = True
        result.Controls.Add(label6)

        'own Message
        Dim label8 As New Label
            label8.Name = "LabelownMess"
            label8.Text = "Specific Message:"
            label8.Location = New Point(10, 188)
            label8.AutoSize = True
            result.Controls.Add(label8)

        Dim textBoxownMess As New TextBox
        textBoxownMess.Name = "TextBoxownMess"
        textBoxownMess.Text = ""
        textBoxownMess.Location = New Point(110, 185)
        result.Controls.Add(textBoxownMess)

        'ACK result
        Dim label9 As New Label
        label9.Name = "LabelACKresult"
        label9.Text = "ACK result:"
        label9.Location = New Point(10, 213)
        label9.AutoSize = True
        result.Controls.Add(label9)

        ' A new combo box is created for each tab, and the shared field is pointed at it before
        ' ACKSetEntries runs, so the entries go into this tab's box.
        ComboBoxownACKresult = New ComboBox
        With ComboBoxownACKresult
            .Name = "ComboBoxACKresult"
            .Text = ""
            .Location = New Point(110, 210)
            ACKSetEntries()
        End With
        result.Controls.Add(ComboBoxownACKresult)

        Dim buttonACKresult As New Button
        buttonACKresult.Name = "ButtonSearchACKresult"
        buttonACKresult.Text = "..."
        buttonACKresult.Location = New Point(ComboBoxownACKresult.Location.X + ComboBoxownACKresult.Width + 10, ComboBoxownACKresult.Location.Y)
        buttonACKresult.Size = New Size(textBoxSoundFile.Height + 5, textBoxSoundFile.Height)
        AddHandler buttonACKresult.Click, AddressOf ButtonSearchACKresult_Click
        result.Controls.Add(buttonACKresult)

        Dim label7 As New Label
        label7.Name = "LabelDynpro"
        label7.Text = "Dynpro Nbr.:"
        label7.Location = New Point(10, 58)
        label7.AutoSize = True
        result.Controls.Add(label7)

        Dim textBoxDynpro As New TextBox
        textBoxDynpro.Name = "TextBoxDynpro"
        textBoxDynpro.Text = ""
        textBoxDynpro.Location = New Point(110, 55)
        result.Controls.Add(textBoxDynpro)

        Dim label5 As New Label
        label5.Name = "LabelProgram"
        label5.Text = "Program:"
        label5.Location = New Point(10, 78)
        label5.AutoSize = True
        result.Controls.Add(label5)

        Dim textBox As New TextBox
        textBox.Name = "TextBoxProgram"
        textBox.Text = ""
        textBox.Location = New Point(110, 75)
        result.Controls.Add(textBox)

        ' The tab is added to the control, and all tabs are renumbered, before it is returned, so
        ' callers receive a page that is already visible and titled.
        TabControl1.TabPages.Add(result)
        RenameTabPages()

        Return result
    End Function

    ''' <summary>
    ''' Rebuilds the ACK choices from every send parameter of every loaded scanner, keeping each
    ''' distinct Result string once; two scanners that both yield the same result text give a single
    ''' entry. Items are cleared first, so calling it again does not create duplicates.
    ''' </summary>
    Private Sub ACKSetEntries()
        ComboBoxownACKresult.Items.Clear()
        For Each scanner In _scannerList
            For Each setting In scanner.PandaSetting.SendParameters
                Dim found = False
                ' Compares by string form, because items are stored as strings while
                ' setting.Result may be of another type.
                For Each item In ComboBoxownACKresult.Items
                    If item.ToString = setting.Result.ToString Then
                        found = True
                    End If
                Next
                If Not found Then
                    ComboBoxownACKresult.Items.Add(setting.Result.ToString)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' After the scanner selection form closes, the list is reloaded from the XmlObject store
    ''' rather than reused, so the choices reflect whatever that store holds afterwards. Entries are
    ''' refilled in the box the shared field points to, which is the last-created tab's box.
    ''' </summary>
    Private Sub ButtonSearchACKresult_Click(sender As Object, e As EventArgs)

        Dim frmAct As New FormSelectACTScanner
        frmAct.ShowDialog(_scannerList)
        _scannerList = XmlObject(Of clsScanner).LoadAll()
        ACKSetEntries()

    End Sub

    ''' <summary>
    ''' Runs on a separate STA thread started by ButtonSearchSoundFile_Click; fileName is written
    ''' only on OK, and finished is set on both outcomes so the waiting loop always ends.
    ''' </summary>
    Private Sub GetFileNameThrouFileDialog()
        finished = False
        Dim dialog As New OpenFileDialog
        dialog.Filter = "Sound File|*.wav|All Files|*.*"
        dialog.FileName = ""
        If dialog.ShowDialog() = DialogResult.OK Then
            fileName = dialog.FileName
        End If
        finished = True
    End Sub
    Private Sub GetPowerShellFileNameThrouFileDialog()
        finished = False
        Dim dialog As New OpenFileDialog
        ' Same pattern as GetFileNameThrouFileDialog, filtered for .ps1 files; it shares fileName
        ' and finished with it.
        dialog.Filter = "PowerShel File|*.ps1|All Files|*.*"
        dialog.FileName = ""
        If dialog.ShowDialog() = DialogResult.OK Then
            fileName = dialog.FileName
        End If
        finished = True
    End Sub

    ''' <summary>
    ''' OpenFileDialog needs a single-threaded apartment, so the dialog runs on a new STA thread
    ''' while this handler disables the form and polls finished every 100 ms.
    ''' </summary>
    Private Sub ButtonSearchSoundFile_Click(sender As Object, e As EventArgs)
        Dim thread = New System.Threading.Thread(AddressOf GetFileNameThrouFileDialog)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        finished = False
        ' Reset before the thread starts so a cancelled dialog leaves an empty name, which
        ' File.Exists rejects, and the text box keeps its old value.
        fileName = ""
        thread.Start()
        Me.Enabled = False
        While Not finished
            System.Threading.Thread.Sleep(100)
        End While
        Me.Enabled = True
        If IO.File.Exists(fileName) Then
            DirectCast(CType(sender, Button).Parent.Controls("TextBoxSoundFile"), TextBox).Text = fileName
        End If
    End Sub
    ''' <summary>
    ''' Mirrors ButtonSearchSoundFile_Click, writing into the PowerShell box of the tab that owns
    ''' the clicked button.
    ''' </summary>
    Private Sub ButtonSearchPowerShellFile_Click(sender As Object, e As EventArgs)
        Dim thread = New System.Threading.Thread(AddressOf GetPowerShellFileNameThrouFileDialog)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        finished = False
        fileName = ""
        thread.Start()
        Me.Enabled = False
        While Not finished
            System.Threading.Thread.Sleep(100)
        End While
        Me.Enabled = True
        If IO.File.Exists(fileName) Then
            DirectCast(CType(sender, Button).Parent.Controls("TextBoxPowerShellFile"), TextBox).Text = fileName
        End If
    End Sub

    Private Sub ButtonMessageCode_Click(sender As Object, e As EventArgs)
        If TabControl1.TabPages.Count > 0 Then
            Try
                ' Probes the SAP GUI scripting engine through the first connection's first
                ' session; if none is reachable this throws and the Catch reports it, so the info
                ' form is never opened without a session.
                Dim test = GetObject("SAPGUI").GetScriptingEngine.children(0).Children(0).Info

                Dim frmGetSapInfo As New FormGetSapInfo
                Dim result As FormGetSapInfo.SapInfoContainer = frmGetSapInfo.ShowDialog()
                If IsNothing(result) Then
                    MsgBox("No Sap Info selected.")
                Else
                    With TabControl1.TabPages(TabControl1.SelectedIndex)
                        ' Joins the parts as ID, colon, then type and number; for example, ID
                        ' "AB", type "E" and number "123" give "AB:E123".
                        .Controls("TextBoxMessageCode").Text = result.MessageID & ":" & result.MessageType & result.MessageNumber
                        .Controls("TextBoxDynpro").Text = result.ScreenNumber
                        .Controls("TextBoxProgram").Text = result.Program
                    End With
                End If

            Catch ex As Exception
                MsgBox("An error occured. Please make sure that SAPGUI is running and accessible.")
            End Try
        Else
            MsgBox("A script-tab has to be selected.")
        End If
    End Sub
    Private Sub ButtonAddMessagehandling_Click(sender As Object, e As EventArgs) Handles ButtonAddMessagehandling.Click
        AddTabPage()
    End Sub

    ''' <summary>
    ''' Removes the selected tab, and its entry is therefore absent from the list built on Save;
    ''' renumbering keeps the titles consecutive.
    ''' </summary>
    Private Sub ButtonDeleteMessagehandling_Click(sender As Object, e As EventArgs) Handles ButtonDeleteMessagehandling.Click
        If TabControl1.TabPages.Count > 0 Then
            TabControl1.TabPages.RemoveAt(TabControl1.SelectedIndex)
            RenameTabPages()
        End If
    End Sub
    ''' <summary>
    ''' Clearing the flag before closing is what makes ShowDialog return the tab contents instead of
    ''' Nothing.
    ''' </summary>
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        _canceled = False
        Me.Close()
    End Sub
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on Load and on every resize, but only adjusts the tab that is currently selected; other
    ''' tabs keep their previous sizes until they are selected during a resize. Each input becomes
    ''' the tab width minus 170, so a 500 px tab gives 330 px inputs, and the "..." buttons move to
    ''' X 110 + 330 + 10 = 450.
    ''' </summary>
    Private Sub FormTransactionErrorHandling_Resize(sender As Object, e As EventArgs) Handles Me.Resize, Me.Load
        ' Skipped when there are no tabs, because SelectedIndex would then be -1 and indexing
        ' TabPages would throw.
        If TabControl1.TabPages.Count > 0 Then
            With DirectCast(TabControl1.TabPages(TabControl1.SelectedIndex).Controls("TextBoxMessageCode"), TextBox)
                Dim leftBorder As Integer = 170
                .Size = New Size(TabControl1.TabPages(TabControl1.SelectedIndex).Width - leftBorder, 50)
            End With
            With DirectCast(TabControl1.TabPages(TabControl1.SelectedIndex).Controls("TextBoxCmdCommand"), TextBox)
                Dim leftBorder As Integer = 170
                .Size = New Size(TabControl1.TabPages(TabControl1.SelectedIndex).Width - leftBorder, 50)
            End With
            With DirectCast(TabControl1.TabPages(TabControl1.SelectedIndex).Controls("TextBoxPowerShellFile"), TextBox)
                Dim leftBorder As Integer = 170
                .Size = New Size(TabControl1.TabPages(TabControl1.SelectedIndex).Width - leftBorder, 50)
                DirectCast(TabControl1.TabPages(TabControl1.SelectedIndex).Controls("ButtonSearchPowerShellFile"), Button).Location = New Point(.Location.X + .Width + 10, .Location.Y)
            End With
            With DirectCast(TabControl1.TabPages(TabControl1.SelectedIndex).Controls("TextBoxSoundFile"), TextBox)
                Dim leftBorder As Integer = 170
                .Size = New Size(TabControl1.TabPages(TabControl1.SelectedIndex).Width - leftBorder, 50)
                DirectCast(TabControl1.TabPages(TabControl1.SelectedIndex).Controls("ButtonSearchSoundFile"), Button).Location = New Point(.Location.X + .Width + 10, .Location.Y)
            End With
            With DirectCast(TabControl1.TabPages(TabControl1.SelectedIndex).Controls("TextBoxownMess"), TextBox)
                Dim leftBorder As Integer = 170
                .Size = New Size(TabControl1.TabPages(TabControl1.SelectedIndex).Width - leftBorder, 50)
            End With
            With DirectCast(TabControl1.TabPages(TabControl1.SelectedIndex).Controls("ComboBoxACKresult"), ComboBox)
                Dim leftBorder As Integer = 170
                .Size = New Size(TabControl1.TabPages(TabControl1.SelectedIndex).Width - leftBorder, 80)
                DirectCast(TabControl1.TabPages(TabControl1.SelectedIndex).Controls("ButtonSearchACKresult"), Button).Location = New Point(.Location.X + .Width + 10, .Location.Y)
            End With
            With DirectCast(TabControl1.TabPages(TabControl1.SelectedIndex).Controls("TextBoxDynpro"), TextBox)
                Dim leftBorder As Integer = 170
                .Size = New Size(TabControl1.TabPages(TabControl1.SelectedIndex).Width - leftBorder, 50)
            End With
            With DirectCast(TabControl1.TabPages(TabControl1.SelectedIndex).Controls("TextBoxProgram"), TextBox)
                Dim leftBorder As Integer = 170
                .Size = New Size(TabControl1.TabPages(TabControl1.SelectedIndex).Width - leftBorder, 50)
            End With
        End If
    End Sub

End Class
