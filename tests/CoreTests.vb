Imports System.IO
Imports System.Threading

''' <summary>
''' A stored type of the tests' own, so DeleteAll touches nothing other tests keep.
''' </summary>
Public Class CoreTestItem
    Inherits XmlObject(Of CoreTestItem)
End Class

''' <summary>
''' Core jobs: store, config parameters, generic lists, placeholders, licence screens,
''' settings, developer window and messages, each from the main window as the program joins them.
''' </summary>
Public Class CoreTests
    <Fact>
    Public Sub ScannerWithTwoActivitiesWithTransactionsComesBackWhole()
        Dim scanner As New clsScanner With {.ScannerName = "Core scanner"}
        Dim saved As New List(Of Object) From {scanner}
        For a = 1 To 2
            Dim activity As New clsActivity With {.ActivityName = "Core activity " & a}
            For t = 1 To 2
                Dim transaction As New clsTransaction With {.TransactionName = "Core transaction " & a & t}
                XmlObject(Of clsTransaction).Save(transaction)
                activity.Transactions.Add(transaction)
                saved.Add(transaction)
            Next
            XmlObject(Of clsActivity).Save(activity)
            scanner.Activities.Add(activity)
            saved.Add(activity)
        Next
        XmlObject(Of clsScanner).Save(scanner)
        Try
            Dim loaded = XmlObject(Of clsScanner).Load(scanner.GUID)
            Assert.Equal({"Core activity 1", "Core activity 2"}, loaded.Activities.Select(Function(x) x.ActivityName))
            Assert.Equal({"Core transaction 11", "Core transaction 12", "Core transaction 21", "Core transaction 22"},
                         loaded.Activities.SelectMany(Function(x) x.Transactions).Select(Function(x) x.TransactionName))
        Finally
            For Each item In saved
                item.Delete(item)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' DeleteMultiple and DeleteAll report False when one delete fails: an object never saved, or a
    ''' file whose name is not the GUID it holds (a copied file).
    ''' </summary>
    <Fact>
    Public Sub BulkDeletesReportAFailedDelete()
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "TELMEDOR.biz", "ScanTX", "CoreTestItem")
        Dim stored As New CoreTestItem
        Try
            CoreTestItem.Save(stored)
            Assert.False(CoreTestItem.DeleteMultiple(New List(Of CoreTestItem) From {stored, New CoreTestItem}))
            Assert.Empty(CoreTestItem.LoadAll())
            CoreTestItem.Save(stored)
            Assert.True(CoreTestItem.DeleteMultiple(New List(Of CoreTestItem) From {stored}))

            CoreTestItem.Save(stored)
            File.Move(Path.Combine(folder, stored.GUID.ToString & ".CoreTestItem"), Path.Combine(folder, Guid.NewGuid.ToString & ".CoreTestItem"))
            Assert.False(CoreTestItem.DeleteAll())
            For Each lFile In Directory.GetFiles(folder)
                File.Delete(lFile)
            Next
            CoreTestItem.Save(stored)
            Assert.True(CoreTestItem.DeleteAll())
        Finally
            For Each lFile In Directory.GetFiles(folder)
                File.Delete(lFile)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub ConfigParametersNewEditDeleteFromMainWindowAreWhatCPreadReturns()
        Dim main = StartMain()
        Dim list = OpenNode(Of FormConfigPList)(main, "Config Parameters")
        Try
            For Each parameter In {({"LOGLEVEL", "3"}), ({"EXITONCLOSE", "X"})}
                ClickLater(list, list.ButtonNewParameter)
                EnterParameter(list, parameter(0), parameter(1))
            Next
            Restart()
            Assert.Equal(3, CPreadInt("LOGLEVEL", 1))
            Assert.True(CPreadBool("EXITONCLOSE"))

            SelectParameter(list, "LOGLEVEL")
            ClickLater(list, list.ButtonEditParameter)
            EnterParameter(list, "LOGLEVEL", "4")
            Restart()
            Assert.Equal("4", CPread("LOGLEVEL"))

            SelectParameter(list, "LOGLEVEL")
            RaiseLater(list.DataGridView1, "OnKeyUp", New KeyEventArgs(Keys.Delete))
            Assert.Equal("Deletion successful.", CloseMessageBox())
            SelectParameter(list, "EXITONCLOSE")
            ClickLater(list, list.ButtonDeleteSelectedParameter)
            Assert.Equal("Deletion successful.", CloseMessageBox())
            Restart()
            Assert.Equal(1, CPreadInt("LOGLEVEL", 1))
            Assert.False(CPreadBool("EXITONCLOSE"))
        Finally
            XmlObject(Of clsConfigParameter).LoadAll().Where(Function(x) x.ParameterName = "LOGLEVEL" OrElse x.ParameterName = "EXITONCLOSE").ToList().ForEach(Sub(x) x.Delete(x))
            Restart()
            CloseForm(list)
            CloseForm(main)
        End Try
    End Sub

    Private Sub EnterParameter(pList As FormConfigPList, pName As String, pValue As String)
        Dim dialog = WaitFor(Of formConfigParameter)()
        OnForm(dialog, Sub()
                           dialog.textboxConfigParameterName.Text = pName
                           dialog.textboxConfigParameterValue.Text = pValue
                           dialog.ButtonOK.PerformClick()
                       End Sub)
        ReadUntil(pList, Function() pList.DataGridView1.Rows.Cast(Of DataGridViewRow)().Any(Function(r) r.DataBoundItem.ParameterName = pName AndAlso r.DataBoundItem.ParameterValue = pValue), Function(x) x)
    End Sub

    Private Sub SelectParameter(pList As FormConfigPList, pName As String)
        ReadUntil(pList, Function()
                             Dim row = pList.DataGridView1.Rows.Cast(Of DataGridViewRow)().FirstOrDefault(Function(r) r.DataBoundItem.ParameterName = pName)
                             If row Is Nothing Then Return False
                             pList.DataGridView1.ClearSelection()
                             row.Selected = True
                             Return True
                         End Function, Function(x) x)
    End Sub

    ''' <summary>
    ''' Each type node opens FormItemList; its first load (the lists handed over) shows the stored
    ''' object; Delete removes it and the reload (LoadAll) no longer shows it. A scanner edited through
    ''' its dialog shows its new name.
    ''' </summary>
    <Fact>
    Public Sub GenericListShowsEditsAndDeletesEachType()
        Dim items As New Dictionary(Of String, Object) From {
            {"Scanners", New clsScanner With {.ScannerName = "Core list scanner"}}, {"Activities", New clsActivity}, {"Transactions", New clsTransaction},
            {"Parameters", New clsParameter}, {"Triggers", New clsTrigger}, {"Barcodes", New clsBarcode},
            {"Beacons", New clsBeacon}, {"BLE Points", New clsBlePoint}, {"PowerShell Scripts", New clsScript}, {"Web Scripts", New clsWebScript}}
        For Each item In items.Values
            item.Save(item)
        Next
        Dim main = StartMain()
        Try
            For Each entry In items
                Dim list = OpenNode(Of FormItemList)(main, entry.Key)
                Dim guids = Function() list.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CType(r.DataBoundItem.GUID, Guid)).ToList()
                Assert.Contains(CType(entry.Value.GUID, Guid), ReadUntil(list, guids, Function(x) x.Contains(entry.Value.GUID)))
                Dim selectItem = Sub()
                                     list.DataGridView1.ClearSelection()
                                     list.DataGridView1.Rows(guids().IndexOf(entry.Value.GUID)).Selected = True
                                 End Sub
                If entry.Key = "Scanners" Then
                    OnForm(list, selectItem)
                    ClickLater(list, list.ButtonEditItem)
                    Dim alter = WaitFor(Of FormScannerAlter)()
                    OnForm(alter, Sub()
                                      alter.RichTextBoxScannerName.Text = "Core list scanner renamed"
                                      alter.ButtonSave.PerformClick()
                                  End Sub)
                    Assert.Equal("Core list scanner renamed", ReadUntil(list, Function() CStr(list.DataGridView1.Rows(guids().IndexOf(entry.Value.GUID)).DataBoundItem.ScannerName), Function(x) x.EndsWith("renamed")))
                End If
                OnForm(list, selectItem)
                ClickLater(list, list.ButtonDeleteItem)
                Assert.Equal("Deletion successful.", CloseMessageBox())
                Assert.DoesNotContain(CType(entry.Value.GUID, Guid), ReadUntil(list, guids, Function(x) Not x.Contains(entry.Value.GUID)))
                CloseForm(list)
            Next
        Finally
            For Each item In items.Values
                item.Delete(item)
            Next
            CloseForm(main)
        End Try
    End Sub

    <Fact>
    Public Sub PlaceholdersPutScanTimeAndMemoryValuesIntoAField()
        Dim memory As New List(Of clsParameter) From {
            New clsParameter With {.ParameterName = "A", .ParameterValue = "alpha"},
            New clsParameter With {.ParameterName = "AB", .ParameterValue = "beta-42"}}
        Assert.Equal("x345y", InsertDynamicValue2("123456", "x%VALUE%y", 2, 3))
        Assert.Equal(Now.ToString("yyyyMMdd") & " 123456", InsertDynamicValue2("123456", "%SDATE% %SCAN:VALUE%"))
        Assert.Equal("<42>", InsertDynamicValue2("AB42CD", "<%SCAN:REGEX%\d+%REGEX%>"))
        Assert.Equal("<7>", InsertDynamicValue2("1-22-7", "<%SCAN:REGEX:2%\d+%REGEX%>"))
        Assert.Equal("[alpha]", InsertDynamicValue2("1", "[%MEM:VALUE:A%]", , , memory))
        Assert.Equal("[beta-42]", InsertDynamicValue2("1", "[%MEM:VALUE:AB%]", , , memory))
        Assert.Equal("<42>", InsertDynamicValue2("1", "<%MEM:REGEX:AB:\d+%REGEX%>", , , memory))
    End Sub

    ''' <summary>
    ''' About → activation → manual registration refuses a wrong and an empty key and puts customer,
    ''' company and key back; the key request survives a mail program that cannot start; Delete
    ''' Licence clears the stored licence.
    ''' </summary>
    <Fact>
    Public Sub LicenceScreensRefuseKeysRestoreEntriesAndDeleteTheLicence()
        Dim before = {Settings.Costumer, Settings.Company, Settings.Response}
        Settings.Costumer = "Core customer"
        Settings.Company = "Core company"
        Settings.Response = "C0DE0000111122223333444455556666"
        Dim main = StartMain()
        Try
            ClickLater(main, main.ToolStripButtonAbout)
            Dim about = WaitFor(Of FormAbout)()
            Assert.Equal("Not licenced", OnForm(about, Function() about.LabelLicenceType.Text))
            Assert.Equal(Lizenz.PCID, OnForm(about, Function() about.TextBoxPCID.Text))
            RaiseLater(about.LabelLicenceType, "OnClick", EventArgs.Empty)
            Dim activation = WaitFor(Of FormActivation)()
            Assert.Equal("This Product is NOT activated.", OnForm(activation, Function() activation.LabelAktivierungstext.Text))
            Assert.False(OnForm(activation, Function() activation.ButtonAktivieren.Visible OrElse activation.TextBoxPassword.Visible))

            ClickLater(activation, activation.ButtonManuellAktivieren)
            Dim registration = WaitFor(Of FormManualRegistration)()
            For Each key In {"0123456789ABCDEF0123456789ABCDEF", ""}
                OnForm(registration, Sub()
                                         registration.txtKunde.Text = "Other customer"
                                         registration.txtLicenceKey.Text = key
                                         registration.txtCompanyLicense.Text = "Other company"
                                     End Sub)
                ClickLater(registration, registration.btnCheck)
                Assert.Equal("Activation failed!", CloseMessageBox())
                Assert.Equal({"Core customer", "Core company", "C0DE0000111122223333444455556666"},
                             ReadUntil(registration, Function() {Settings.Costumer, Settings.Company, Settings.Response}, Function(x) x(0) = "Core customer"))
                Assert.False(Lizenz.Licensed OrElse Lizenz.TestLicense)
            Next
            CloseForm(registration)

            ClickLater(activation, activation.ButtonLicenseReq)
            Dim request = WaitFor(Of FormRequestTestAccount)()
            OnForm(request, Sub()
                                request.txName.Text = "Core name"
                                request.txEMail.Text = "core@example.org"
                            End Sub)
            ClickLater(request, request.btnEMAIL)
            Assert.StartsWith("Error calling Email.", CloseMessageBox())
            CloseForm(request)

            ClickLater(activation, activation.ButtonLizenzlöschen)
            Assert.Equal("reset successful", CloseMessageBox())
            Assert.Equal({Nothing, Nothing, ""}, {Settings.Costumer, Settings.Company, Settings.Response})
            CloseForm(activation)
            CloseForm(about)
        Finally
            Settings.Costumer = before(0)
            Settings.Company = before(1)
            Settings.Response = before(2)
            CloseForm(main)
        End Try
    End Sub

    ''' <summary>
    ''' MaxDelay and AutoFocus set in the capture window and the stored key are read back after the
    ''' main window is closed and the program starts again.
    ''' </summary>
    <Fact>
    Public Sub CaptureSettingsAndKeySurviveRestart()
        Dim scanner As New clsScanner With {.ScannerName = "Core generic scanner", .Active = True}
        XmlObject(Of clsScanner).Save(scanner)
        Dim before = {Settings.MaxDelay, Settings.AutoFocus, Settings.Response}
        Settings.Response = "C0DE0000111122223333444455556666"
        Try
            Dim main = StartMain()
            ClickLater(main, main.ToolStripButtonStartCapture)
            Dim capture = WaitFor(Of FormInput)()
            ' Load ends by starting Timer1; before that it would reset "Max. time diff".
            ReadUntil(capture, Function() capture.Timer1.Enabled, Function(x) x)
            OnForm(capture, Sub()
                                capture.TextBoxTime.Text = "777"
                                capture.CheckBoxAutoFocus.Checked = True
                            End Sub)
            CloseForm(capture)
            ReadUntil(main, Function() main.Visible, Function(x) x)
            CloseForm(main)
            Restart()
            Assert.Equal(777, Settings.MaxDelay)
            Assert.True(Settings.AutoFocus)
            Assert.Equal("C0DE0000111122223333444455556666", Settings.Response)
        Finally
            XmlObject(Of clsScanner).Delete(scanner)
            Settings.MaxDelay = before(0)
            Settings.AutoFocus = before(1)
            Settings.Response = before(2)
            XmlObject(Of clsSettings).Save(Settings)
        End Try
    End Sub

    ''' <summary>
    ''' The developer window: Load before any Save says so; Save lists the sample transactions and
    ''' Load lists them back; New Scanner stores a scanner with two activities; the SOAP server starts
    ''' and stops; each select/alter button opens its dialog.
    ''' </summary>
    <Fact>
    Public Sub DeveloperWindowSavesLoadsAndOpensItsDialogs()
        Dim soapAddress As New clsConfigParameter With {.ParameterName = "SOAP_BASE_ADRESS", .ParameterValue = "http://localhost:6625/DataService"}
        XmlObject(Of clsConfigParameter).Save(soapAddress)
        Restart()
        Dim scannersBefore = XmlObject(Of clsScanner).LoadAll().Select(Function(x) x.GUID).ToList()
        Dim activitiesBefore = XmlObject(Of clsActivity).LoadAll().Select(Function(x) x.GUID).ToList()
        Dim transactionsBefore = XmlObject(Of clsTransaction).LoadAll().Select(Function(x) x.GUID).ToList()
        Dim main = StartMain()
        Try
            ClickLater(main, main.ToolStripButtonDeveloper)
            Dim developer = WaitFor(Of FormMain)()
            ClickLater(developer, developer.ButtonLoad)
            Assert.Equal("No activity saved yet.", CloseMessageBox())
            For Each button In {developer.ButtonSave, developer.ButtonLoad}
                ClickLater(developer, button)
                Assert.Equal({"Trans1;BatchInput", "Trans2;GuiScripting"}, {CloseMessageBox(), CloseMessageBox()})
            Next
            OnForm(developer, Sub() developer.ButtonNewScanner.PerformClick())
            Dim scanner = XmlObject(Of clsScanner).LoadAll().Single(Function(x) Not scannersBefore.Contains(x.GUID))
            Assert.Equal({"Activity1", "Activity2"}, scanner.Activities.Select(Function(x) x.ActivityName))

            OnForm(developer, Sub() developer.ButtonStartSoapSever.PerformClick())
            Assert.True(IsSoapServerRunning)
            Assert.Contains("localhost:6625/DataService", GetURIs())
            OnForm(developer, Sub() developer.ButtonStopSoapServer.PerformClick())
            Assert.False(IsSoapServerRunning)

            Dim dialogs As New List(Of Tuple(Of Button, Type, String)) From {
                Tuple.Create(developer.ButtonSelectScanner, GetType(FormScannerSelect), "No Scanner selected."),
                Tuple.Create(developer.ButtonSelectTransaction, GetType(FormTransactionSelect), "No Transaction selected."),
                Tuple.Create(developer.ButtonSelectActivity, GetType(FormActivitySelect), CStr(Nothing)),
                Tuple.Create(developer.ButtonSelectGuiScripting, GetType(FormGuiScriptingSelect), CStr(Nothing)),
                Tuple.Create(developer.ButtonAlterScanner, GetType(FormScannerAlter), CStr(Nothing)),
                Tuple.Create(developer.ButtonAlterTransaction, GetType(FormTransactionAlter), CStr(Nothing)),
                Tuple.Create(developer.ButtonAlterActivity, GetType(FormActivityAlter), CStr(Nothing)),
                Tuple.Create(developer.ButtonRegExScanner, GetType(FormRegEx), CStr(Nothing)),
                Tuple.Create(developer.ButtonShowSapConfigs, GetType(FormSapConfigList), CStr(Nothing)),
                Tuple.Create(developer.ButtonAlterSapConfig, GetType(FormSapConfigAlter), "No SapConfig returned."),
                Tuple.Create(developer.ButtonAlterBatchInput, GetType(FormBatchInputAlter), CStr(Nothing)),
                Tuple.Create(developer.ButtonAlterGuiScripting, GetType(FormGuiScriptingAlter), CStr(Nothing)),
                Tuple.Create(developer.ButtonTestInput, GetType(FormProcessInput), CStr(Nothing))}
            For Each dialog In dialogs
                ClickLater(developer, dialog.Item1)
                CloseForm(WaitForForm(dialog.Item2))
                If dialog.Item3 IsNot Nothing Then Assert.Equal(dialog.Item3, CloseMessageBox())
            Next
            CloseForm(developer)
        Finally
            XmlObject(Of clsScanner).LoadAll().Where(Function(x) Not scannersBefore.Contains(x.GUID)).ToList().ForEach(Sub(x) x.Delete(x))
            XmlObject(Of clsActivity).LoadAll().Where(Function(x) Not activitiesBefore.Contains(x.GUID)).ToList().ForEach(Sub(x) x.Delete(x))
            XmlObject(Of clsTransaction).LoadAll().Where(Function(x) Not transactionsBefore.Contains(x.GUID)).ToList().ForEach(Sub(x) x.Delete(x))
            XmlObject(Of clsConfigParameter).Delete(soapAddress)
            Restart()
            CloseForm(main)
        End Try
    End Sub

    ''' <summary>
    ''' Right-click in the capture window's message list shows the log in FormMessages; a rejected
    ''' scan shows FormRejected, which Confirm hides and closing keeps for the next time.
    ''' </summary>
    <Fact>
    Public Sub CaptureWindowShowsLogAndRejectedScan()
        Dim scanner As New clsScanner With {.ScannerName = "Core generic scanner", .Active = True}
        XmlObject(Of clsScanner).Save(scanner)
        Dim main = StartMain()
        Try
            ClickLater(main, main.ToolStripButtonStartCapture)
            Dim capture = WaitFor(Of FormInput)()
            OnForm(capture, Sub() capture.ListBoxMessages.Items.AddRange({"Core first line", "Core second line"}))
            RaiseLater(capture.ListBoxMessages, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
            Dim messages = WaitFor(Of FormMessages)()
            Assert.Contains("Core first line" & vbLf & "Core second line", OnForm(messages, Function() messages.RichTextBox.Text.Replace(vbCr, "")))
            CloseForm(messages)

            Dim returned = 0
            For i = 1 To 2
                capture.BeginInvoke(Sub()
                                        capture.DisplayRejectedForm(Nothing, "Core serial")
                                        returned += 1
                                    End Sub)
                Dim rejected = WaitFor(Of FormRejected)()
                Assert.Equal("Scan got rejected. Please Confirm", OnForm(rejected, Function() rejected.Label1.Text))
                If i = 1 Then OnForm(rejected, Sub() rejected.Button1.PerformClick()) Else CloseForm(rejected)
                Assert.True(SpinWait.SpinUntil(Function() returned = i, 10000))
                Assert.False(rejected.Visible OrElse rejected.IsDisposed)
            Next
            CloseForm(capture)
            Assert.True(ReadUntil(main, Function() main.Visible, Function(x) x))
        Finally
            XmlObject(Of clsScanner).Delete(scanner)
            CloseForm(main)
        End Try
    End Sub
End Class
