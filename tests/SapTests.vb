Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>
''' SAP configs, batch input, GUI scripting, transactions, parameters and the guided configuration,
''' run against the SAP stand-ins (stubs/SAPFunctions.vb, stubs/SAPFEWSELib.vb).
''' </summary>
Public Class SapTests
    Private Shared Function NewSapConfig() As Sap.SapConfig
        Return New Sap.SapConfig With {.ConfigName = "SapTests config", .SUser = "DEV", .SapPassword = "pw", .Client = "100", .SystemNumber = "00", .ApplicationServer = "127.0.0.1", .Language = "EN"}
    End Function

    Private Shared Function ScannerFor(pTransaction As clsTransaction) As clsScanner
        Dim activity As New clsActivity
        activity.Transactions.Add(pTransaction)
        Dim scanner As New clsScanner With {.Active = True}
        scanner.Activities.Add(activity)
        Return scanner
    End Function

    <Fact>
    Public Sub SapConfigListEditTestsTheConnectionAndTakesTheSapLogonEntryIntoTheSameProfile()
        SapStandIn.Command("reset")
        SapStandIn.Command("logon LOGONUSER pw 200 01 127.0.0.1 DE")
        Dim config As Sap.SapConfig = NewSapConfig()
        config.SUser = ""
        XmlObject(Of Sap.SapConfig).Save(config)
        Try
            Dim list = StartAndWaitFor(Of FormSapConfigList)(Sub() Application.Run(New FormSapConfigList))
            Dim grid = Find(Of DataGridView)(list, "DataGridViewActivityOverview")
            ReadUntil(list, Function() grid.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) DirectCast(r.DataBoundItem, Sap.SapConfig).GUID = config.GUID), Function(r) r IsNot Nothing).Selected = True
            Click(list, "ButtonEditSapConfig")
            Dim alter = WaitFor(Of FormSapConfigAlter)()
            Click(alter, "ButtonTestConnection")
            Assert.Equal("Fill empty Fields.", CloseMessageBox())
            Click(alter, "ButtonSAPLogin")
            ReadUntil(alter, Function() Find(Of RichTextBox)(alter, "RichTextBoxUser").Text, Function(x) x = "LOGONUSER")
            Click(alter, "ButtonTestConnection")
            Assert.Equal("Tested successfully.", CloseMessageBox())
            Click(alter, "ButtonSave")
            WaitClosed(alter)
            CloseForm(list)
            Dim stored = XmlObject(Of Sap.SapConfig).LoadAll().FindAll(Function(x) x.ConfigName = "SapTests config")
            Assert.Equal({config.GUID}, stored.Select(Function(x) x.GUID))
            Assert.Equal({"LOGONUSER", "200", "DE"}, {stored(0).SUser, stored(0).Client, stored(0).Language})
        Finally
            XmlObject(Of Sap.SapConfig).Delete(config)
        End Try
    End Sub

    <Fact>
    Public Sub BatchInputScanCallsTheTransactionWithTheScanInItsField()
        Dim batchInput As New clsBatchInput With {.TransactionCode = "MM02", .SapConfig = NewSapConfig()}
        batchInput.Add("SAPLMGMM", "0060", "X", "", "", 0, 0)
        batchInput.Add("", "", "", "RMMG1-MATNR", "%VALUE%", 0, 0)
        Dim transaction As New clsTransaction With {.TransactionType = clsTransaction.TransactionTypes.BatchInput, .BatchInput = batchInput}
        transaction.RegExValids.Add(New Regex("^47"))
        Dim reports As List(Of ExecuteReport) = Nothing
        Dim output = SapOutput(Sub() reports = ScannerFor(transaction).ProcessCompeleteScan("4711"))
        Assert.Contains("CALL_TRANSACTION_FROM_TABLE.Call I_TCODE=MM02 I_MODE=N I_UPDATE=A", output)
        Assert.Contains("FNAM=RMMG1-MATNR FVAL=4711", output)
        Assert.Equal({"NO_MESSG", "4711"}, {reports(0).CustomErrorMessage, reports(0).Value})
    End Sub

    ''' <summary>
    ''' One-character patterns in %SCAN:REGEX% and %SCAN:REGEX:i% fields are replaced like longer ones.
    ''' </summary>
    <Fact>
    Public Sub BatchInputFieldTakesAOneCharacterScanPattern()
        Dim batchInput As New clsBatchInput With {.TransactionCode = "MM02", .SapConfig = NewSapConfig()}
        batchInput.Add("", "", "", "RMMG1-MATNR", "%SCAN:REGEX%7%REGEX%", 0, 0)
        batchInput.Add("", "", "", "RMMG1-WERKS", "%SCAN:REGEX:1%1%REGEX%", 0, 0)
        Dim transaction As New clsTransaction With {.TransactionType = clsTransaction.TransactionTypes.BatchInput, .BatchInput = batchInput}
        transaction.RegExValids.Add(New Regex("^MAT"))
        Dim output = SapOutput(Sub() ScannerFor(transaction).ProcessCompeleteScan("MAT4711"))
        Assert.Contains("FNAM=RMMG1-MATNR FVAL=7" & vbLf, output.Replace(vbCrLf, vbLf))
        Assert.Contains("FNAM=RMMG1-WERKS FVAL=1" & vbLf, output.Replace(vbCrLf, vbLf))
    End Sub

    ''' <summary>
    ''' Rows typed into the editor's new-row line, less one deleted, are what Save returns.
    ''' </summary>
    <Fact>
    Public Sub BatchInputEditorTakesTypedRowsAndADeletedOneGoes()
        Dim dialog As New Dialog(Of FormBatchInputAlter)(Function() New FormBatchInputAlter().ShowDialog(Nothing, True))
        Dim grid = Find(Of DataGridView)(dialog.Form, "DataGridViewInstructions")
        Dim typeCell = Sub(pRow As Integer, pColumn As Integer, pText As String)
                           grid.CurrentCell = grid.Rows(pRow).Cells(pColumn)
                           grid.BeginEdit(False)
                           grid.EditingControl.Text = pText
                           grid.NotifyCurrentCellDirty(True)
                       End Sub
        For Each lProgram In {"SAPLMGMM", "SAPLGONE", "SAPMV45A"}
            OnForm(dialog.Form, Sub()
                                    typeCell(grid.Rows.Count - 1, 0, lProgram)
                                    typeCell(grid.CurrentCell.RowIndex, 1, "0100")
                                    ' Leaving the row for the new-row line commits it.
                                    grid.CurrentCell = grid.Rows(grid.Rows.Count - 1).Cells(0)
                                End Sub)
        Next
        OnForm(dialog.Form, Sub() grid.Rows.RemoveAt(1))
        Click(dialog.Form, "ButtonSave")
        Dim rows = DirectCast(dialog.Result(), clsBatchInput).Instructions
        Assert.Equal({"SAPLMGMM 0100", "SAPMV45A 0100"}, rows.Select(Function(r) r.Program & " " & r.Dynpro))
    End Sub

    <Fact>
    Public Sub BatchInputDialogReturnsEditsOnSaveOnlyAndNamesANewOne()
        Dim batchInput As New clsBatchInput With {.BatchInputName = "SapTests batch input"}
        batchInput.Add("", "", "", "RMMG1-MATNR", "old", 0, 0)
        For Each lSave In {False, True}
            Dim dialog As New Dialog(Of FormBatchInputAlter)(Function() New FormBatchInputAlter().ShowDialog(batchInput))
            Dim grid = Find(Of DataGridView)(dialog.Form, "DataGridViewInstructions")
            ReadUntil(dialog.Form, Function() grid.Rows.Count, Function(x) x > 0)
            OnForm(dialog.Form, Sub() grid.Rows(0).Cells("Fval").Value = "%VALUE%")
            Click(dialog.Form, If(lSave, "ButtonSave", "ButtonCancel"))
            Assert.Same(If(lSave, batchInput, Nothing), dialog.Result())
            Assert.Equal(If(lSave, "%VALUE%", "old"), batchInput.Instructions(0).Fval)
        Next
        Dim newOne As New Dialog(Of FormBatchInputAlter)(Function() New FormBatchInputAlter().ShowDialog(Nothing, True))
        Click(newOne.Form, "ButtonSave")
        Assert.StartsWith("BatchInput", DirectCast(newOne.Result(), clsBatchInput).BatchInputName)
    End Sub

    <Fact>
    Public Sub GuiScriptingScanPlaysTheActiveMatchingScriptAndKeepsItsPlaceholders()
        SapStandIn.Command("reset")
        SapStandIn.Command("screen SAPLMGMM 60")
        SapStandIn.Command("sbar S M3 800 Material displayed")
        Dim recording = IO.Path.GetTempFileName()
        IO.File.WriteAllText(recording, String.Join(vbCrLf, Enumerable.Repeat("'header", 14).Concat({
            "session.findById(""wnd[0]/usr/ctxtRMMG1-MATNR"").text = ""%VALUE%""",
            "session.findById(""wnd[0]/usr/ctxtRMMG1-MATNR"").caretPosition = 4",
            "session.findById(""wnd[0]/usr/cntlTREE/shellcont/shell"").doubleClickNode ""%VALUE%""",
            "session.findById(""wnd[0]/usr/txtNOTE"").text = ""A=B""",
            "session.findById(""wnd[0]/usr/txtNOTE"").text = """"", ""})))
        Dim scripting As New clsGuiScripting With {.TimeOut = 1}
        scripting.InterpretFile(recording, 0)
        IO.File.Delete(recording)
        With scripting.Scripts(0)
            .Active = True
            .CheckProgram = True
            .Program = "SAPLMGMM"
        End With
        scripting.Scripts(1).ScriptCommands.Add(New clsGuiScripting.GuiScriptCommand(0, "wnd[0]/usr/txtINACTIVE", "text", "x", {""}, 0, 0))
        Dim transaction As New clsTransaction With {.TransactionType = clsTransaction.TransactionTypes.GuiScripting, .GuiScripting = scripting}
        transaction.RegExValids.Add(New Regex("."))
        Dim scanner = ScannerFor(transaction)
        SapOutput(Sub() scanner.ProcessCompeleteScan("A1"))
        Dim reports As List(Of ExecuteReport) = Nothing
        Dim output = SapOutput(Sub() reports = scanner.ProcessCompeleteScan("B2"))
        Assert.Contains("/app/con[0]/ses[0]/wnd[0]/usr/ctxtRMMG1-MATNR.text = ""B2""", output)
        Assert.Contains("shell.doubleClickNode ""B2""", output)
        Assert.Contains("txtNOTE.text = ""A=B""", output)
        Assert.Contains("txtNOTE.text = """"", output)
        Assert.DoesNotContain("INACTIVE", output)
        Assert.Equal("%VALUE%", scripting.Scripts(0).ScriptCommands(1).Param(0))
        Assert.Equal({"Material displayed", "M3:S800"}, {reports(0).CustomErrorMessage, reports(0).ErrorCode})
    End Sub

    <Fact>
    Public Sub GuiScriptingListCopyKeepsTimeOutAndLogon()
        Dim original As New clsGuiScripting With {.GuiScriptingName = "SapTests scripting", .TimeOut = 5, .SystemString = "DEV", .AutoLogin = True, .LoginName = "DEV", .LoginPassword = "pw"}
        original.Scripts(0).ScriptCommands.Add(New clsGuiScripting.GuiScriptCommand(0, "wnd[0]", "sendVKey", "", {"0"}, 0, 0))
        XmlObject(Of clsGuiScripting).Save(original)
        Dim copies As New List(Of clsGuiScripting)
        Try
            Dim list = StartAndWaitFor(Of FormGuiScriptingList)(Sub() Application.Run(New FormGuiScriptingList))
            Dim grid = Find(Of DataGridView)(list, "DataGridViewGuiScriptings")
            ReadUntil(list, Function() grid.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) DirectCast(r.DataBoundItem, clsGuiScripting).GUID = original.GUID), Function(r) r IsNot Nothing).Selected = True
            Click(list, "btnCopyScript")
            Dim alter = WaitFor(Of FormGuiScriptingAlter)()
            Click(alter, "ButtonSave")
            WaitClosed(alter)
            CloseForm(list)
            copies = XmlObject(Of clsGuiScripting).LoadAll().FindAll(Function(x) x.GuiScriptingName = "SapTests scriptingN")
            Assert.Equal({"5", "DEV", "True", "DEV", "pw", "0"}, {copies.Single().TimeOut.ToString, copies(0).SystemString, copies(0).AutoLogin.ToString, copies(0).LoginName, copies(0).LoginPassword, copies(0).Scripts(0).ScriptCommands(0).ParamString})
        Finally
            XmlObject(Of clsGuiScripting).Delete(original)
            copies.ForEach(Sub(x) XmlObject(Of clsGuiScripting).Delete(x))
        End Try
    End Sub

    <Fact>
    Public Sub GuiScriptingMessageIsHandledWithoutCmdExe()
        SapStandIn.Command("reset")
        SapStandIn.Command("screen SAPLMGMM 60")
        SapStandIn.Command("sbar S M3 800 Material displayed")
        Dim scripting As New clsGuiScripting With {.TimeOut = 1}
        scripting.Scripts(0) = New clsGuiScripting.GuiScript With {.Active = True}
        scripting.Scripts(0).ScriptCommands.Add(New clsGuiScripting.GuiScriptCommand(0, "wnd[0]/usr/ctxtRMMG1-MATNR", "text", "%VALUE%", {""}, 0, 0))
        Dim transaction As New clsTransaction With {.TransactionType = clsTransaction.TransactionTypes.GuiScripting, .GuiScripting = scripting}
        transaction.RegExValids.Add(New Regex("^47"))
        transaction.MessageHandlingList.Add(New clsTransaction.clsMassageHandling With {.MessageCode = "M3:S800", .GuiScriptProgram = "SAPLMGMM", .GuiScriptDynpro = "60", .CMDCommand = "echo %VALUE%", .ownMessage = "Material shown"})
        ' The capture window's message list (GlobalModule is Friend).
        Dim messages = DirectCast(GetType(FormTreeView).Assembly.GetType("ScanTX.GlobalModule").GetProperty("CaptureFormExceptionStrings").GetValue(Nothing), List(Of String))
        messages.Clear()
        Dim reports As List(Of ExecuteReport) = Nothing
        SapOutput(Sub() reports = transaction.InterpretFullInput("4711", Nothing))
        Assert.Equal({"Material displayed", "Material shown"}, {reports.Single().CustomErrorMessage, reports(0).ownMessage})
        Assert.StartsWith("CMD-Command failed", messages.Single())
        messages.Clear()
    End Sub

    ''' <summary>
    ''' The messages SAP answers a batch input with become reports with their codes, the last one
    ''' counting, and the transaction's message handling applies to them.
    ''' </summary>
    <Fact>
    Public Sub BatchInputMessagesGiveCodedReportsThatMessageHandlingTakes()
        SapStandIn.Command("reset")
        SapStandIn.Command("message W M3 200 4711")
        SapStandIn.Command("message E M3 100 4711")
        Dim batchInput As New clsBatchInput With {.TransactionCode = "MM02", .SapConfig = NewSapConfig()}
        batchInput.Add("", "", "", "RMMG1-MATNR", "%VALUE%", 0, 0)
        Dim transaction As New clsTransaction With {.TransactionType = clsTransaction.TransactionTypes.BatchInput, .BatchInput = batchInput}
        transaction.RegExValids.Add(New Regex("^47"))
        transaction.MessageHandlingList.Add(New clsTransaction.clsMassageHandling With {.MessageCode = "M3:E100", .ownMessage = "Material locked"})
        Dim reports As List(Of ExecuteReport) = Nothing
        SapOutput(Sub() reports = transaction.InterpretFullInput("4711", Nothing))
        SapStandIn.Command("reset")
        Assert.Equal({"M3:E100", "M3:E100: A BatchInput Error occurred.", "Material locked", "False"}, {reports.Single().ErrorCode, reports(0).CustomErrorMessage, reports(0).ownMessage, reports(0).Success.ToString})
    End Sub

    <Fact>
    Public Sub ParameterDialogTakesTheFocusedFieldOfTheChosenSapSession()
        SapStandIn.Command("reset")
        SapStandIn.Command("screen SAPLMGMM 60")
        SapStandIn.Command("session")
        Dim dialog As New Dialog(Of FormChooseSapGui)(Function() New FormParameterAlter().ShowDialog(Nothing, True))
        OnForm(dialog.Form, Sub() Find(Of ListBox)(dialog.Form, "ListBoxSessions").SelectedIndex = 0)
        Click(dialog.Form, "ButtonSelect")
        Dim alter = WaitFor(Of FormParameterAlter)()
        ' The SAP user clicks the field until the window, done loading, listens.
        ReadUntil(alter, Function()
                             SapStandIn.Command("focus wnd[0]/usr/ctxtRMMG1-MATNR 4711")
                             Return Find(Of TextBox)(alter, "TextBoxValue").Text
                         End Function, Function(x) x = "4711")
        Click(alter, "ButtonSave")
        Dim parameter = DirectCast(dialog.Result(), clsParameter)
        Assert.Equal({"ctxtRMMG1-MATNR", "wnd[0]/usr/ctxtRMMG1-MATNR", "60", "SAPLMGMM"}, {parameter.ParameterName, parameter.Field, parameter.ParameterDynpro, parameter.ParameterProgram})
        ' Editing it again and saving keeps the value.
        Dim edit As New Dialog(Of FormChooseSapGui)(Function() New FormParameterAlter().ShowDialog(parameter, False))
        OnForm(edit.Form, Sub() Find(Of ListBox)(edit.Form, "ListBoxSessions").SelectedIndex = 0)
        Click(edit.Form, "ButtonSelect")
        WaitClosed(edit.Form)
        Click(WaitFor(Of FormParameterAlter)(), "ButtonSave")
        Assert.Equal("4711", DirectCast(edit.Result(), clsParameter).ParameterValue)
        SapStandIn.Command("reset")
    End Sub

    <Fact>
    Public Sub GuidedBatchInputConfigurationSavesEverythingLinkedAndTheMainWindowShowsIt()
        Dim scannersBefore = XmlObject(Of clsScanner).LoadAll().Select(Function(x) x.GUID).ToList()
        Dim main = StartAndWaitFor(Of FormTreeView)(Sub() Service1.Main())
        OnForm(main, Sub() main.Controls.OfType(Of ToolStrip).Single().Items("ToolStripButtonGuidedConfiguration").PerformClick())
        Dim guided = WaitFor(Of FormGuidedConfiguration)()
        ' Mono can lose a call posted to the guided window itself; the main window runs on the same thread.
        Dim clickGuided = Sub(pButton As String) main.BeginInvoke(Sub() Find(Of Button)(guided, pButton).PerformClick())
        OnForm(guided, Sub() Find(Of ComboBox)(guided, "ComboBoxMethod").SelectedItem = "GUI Scripting")
        clickGuided("ButtonDefineInput")
        Dim guiScripting = WaitFor(Of FormGuiScriptingAlter)()
        Click(guiScripting, "ButtonSave")
        WaitClosed(guiScripting)
        clickGuided("ButtonDefineRegEx")
        Dim regEx = WaitFor(Of FormRegEx)()
        OnForm(regEx, Sub() Find(Of Button)(regEx, "ButtonAddValidRegEx").PerformClick())
        Click(regEx, "ButtonSave")
        WaitClosed(regEx)
        ' Another method defines its input again: until then Finish stays off.
        OnForm(guided, Sub() Find(Of ComboBox)(guided, "ComboBoxMethod").SelectedItem = "Batch Input")
        clickGuided("ButtonDefineSAPConfig")
        Dim config = WaitFor(Of FormSapConfigAlter)()
        For Each lField In {"RichTextBoxUser", "TextBoxPassword", "RichTextBoxClient", "RichTextBoxSystemNumber", "RichTextBoxApplicationServer", "RichTextBoxLanguage"}
            OnForm(config, Sub() Find(Of Control)(config, lField).Text = "GUIDED")
        Next
        Click(config, "ButtonSave")
        WaitClosed(config)
        OnForm(guided, Sub() Find(Of ComboBox)(guided, "ComboBoxReceivingVia").SelectedItem = "SOAP")
        Assert.False(OnForm(guided, Function() Find(Of Button)(guided, "ButtonFinish").Enabled))
        clickGuided("ButtonDefineInput")
        Dim batchInput = WaitFor(Of FormBatchInputAlter)()
        OnForm(batchInput, Sub() Find(Of RichTextBox)(batchInput, "RichTextBoxTransactionCode").Text = "MM02")
        Click(batchInput, "ButtonSave")
        WaitClosed(batchInput)
        OnForm(guided, Sub() Find(Of ComboBox)(guided, "ComboBoxReceivingVia").SelectedItem = "Generic")
        clickGuided("ButtonFinish")
        WaitClosed(guided)
        Dim scanner = XmlObject(Of clsScanner).LoadAll().Single(Function(x) Not scannersBefore.Contains(x.GUID))
        Dim transaction = scanner.Activities.Single().Transactions.Single()
        Try
            Dim names = ReadUntil(main, Function() Find(Of TreeView)(main, "TreeViewConfiguration").Nodes("Scanners").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToList(), Function(x) x.Contains(scanner.ScannerName))
            CloseForm(main)
            Assert.Contains(scanner.ScannerName, names)
            Assert.Equal({"Generic", "MM02", "GUIDED"}, {scanner.ScannerTypeString, transaction.BatchInput.TransactionCode, transaction.BatchInput.SapConfig.SUser})
        Finally
            XmlObject(Of Sap.SapConfig).Delete(transaction.BatchInput.SapConfig)
            XmlObject(Of clsBatchInput).Delete(transaction.BatchInput)
            XmlObject(Of clsTransaction).Delete(transaction)
            XmlObject(Of clsActivity).Delete(scanner.Activities(0))
            XmlObject(Of clsScanner).Delete(scanner)
        End Try
    End Sub
End Class

Public Module SapUI
    ''' <summary>
    ''' What the SAP stand-ins print while pAction runs: each call that reached "SAP".
    ''' </summary>
    Public Function SapOutput(pAction As Action) As String
        Dim writer As New IO.StringWriter
        Dim previous = Console.Out
        Console.SetOut(writer)
        Try
            pAction()
        Finally
            Console.SetOut(previous)
        End Try
        Return writer.ToString()
    End Function
End Module
