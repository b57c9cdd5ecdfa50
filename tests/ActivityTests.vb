Imports System.Threading

''' <summary>
''' Activities, command barcodes and triggers decide what a scan runs.
''' </summary>
Public Class ActivityTests
    <Fact>
    Public Sub NewActivityFromTheActivitiesListTakesAnExistingBarcode()
        Dim barcode As New clsBarcode With {.BarcodeName = "Activity test barcode", .BarcodeValue = "ACT-T"}
        XmlObject(Of clsBarcode).Save(barcode)
        Dim list = StartAndWaitFor(Of FormItemList)(Sub()
                                                        Dim form As New FormItemList
                                                        form.Show(New clsActivity, "Activities", New XmlListsDB)
                                                        Application.Run(form)
                                                    End Sub)
        Try
            Click(list, "ButtonNewItem")
            Dim alter = WaitFor(Of FormActivityAlter)()
            SetText(alter, "RichTextBoxActivityName", "Activity test")
            OnForm(alter, Sub() Find(Of TabControl)(alter, "TabControlBlePonts").SelectedTab = Find(Of Button)(alter, "ButtonAddBarcode").Parent)
            Click(alter, "ButtonAddBarcode")
            Pick(WaitFor(Of FormBarcodeSelect)(), "DataGridViewBarcodes", barcode.GUID, "ButtonSelect")
            ReadUntil(alter, Function() Find(Of DataGridView)(alter, "DataGridViewBarcodes").Rows.Count, Function(n) n = 1)
            Click(alter, "ButtonSave")
            Dim stored = ReadUntil(list, Function() XmlObject(Of clsActivity).LoadAll().FirstOrDefault(Function(a) a.ActivityName = "Activity test"), Function(a) a IsNot Nothing)
            Assert.Equal({barcode.GUID}, stored.BarcodeGUIDs)

            ' Removing the barcode and then cancelling leaves the activity's list as it was. The dialog
            ' runs on the list's thread, as the list runs it.
            Dim returned = list.BeginInvoke(Function() New FormActivityAlter().ShowDialog(stored, False))
            Dim edit = WaitFor(Of FormActivityAlter)()
            OnForm(edit, Sub()
                             Find(Of TabControl)(edit, "TabControlBlePonts").SelectedTab = Find(Of Button)(edit, "ButtonRemoveBarcode").Parent
                             Find(Of DataGridView)(edit, "DataGridViewBarcodes").Rows(0).Selected = True
                         End Sub)
            Click(edit, "ButtonRemoveBarcode")
            Assert.Equal("Removed successfully.", CloseMessageBox())
            Click(edit, "ButtonCancel")
            Assert.Null(list.EndInvoke(returned))
            Assert.Equal({barcode.GUID}, stored.Barcodes.Select(Function(b) b.GUID))
            XmlObject(Of clsActivity).Delete(stored)
        Finally
            CloseForm(list)
            XmlObject(Of clsBarcode).Delete(barcode)
        End Try
    End Sub

    ''' <summary>
    ''' A scan equal to a barcode's value takes the barcode path of that activity; the other
    ''' activities' reports stay, with or without a script on the barcode. Values are case-sensitive.
    ''' </summary>
    <Fact>
    Public Sub CommandBarcodeKeepsTheReportsOfOtherActivities()
        Dim barcode As New clsBarcode With {.BarcodeValue = "CMD1"}
        Dim withBarcode As New clsActivity
        withBarcode.Barcodes.Add(barcode)
        Dim withTransaction As New clsActivity
        withTransaction.Transactions.Add(New clsTransaction With {.TransactionName = "T"})
        Dim scanner As New clsScanner With {.Active = True, .Activities = New List(Of clsActivity) From {withBarcode, withTransaction}}
        Dim messages = Function(pScan As String) scanner.ProcessCompeleteScan(pScan, New List(Of FormInput.SapInfos)).Select(Function(r) r.CustomErrorMessage).ToList()

        Assert.Empty(withBarcode.TransferInputToTransactions("CMD1", New List(Of FormInput.SapInfos)))
        Assert.Equal({"Invalid Scan"}, messages("CMD1"))
        Assert.Equal({"Invalid Scan"}, messages("cmd1"))
        barcode.PowershellScripts.Add(New clsScript With {.PowerShellScriptName = "S", .ScriptType = clsScript.ScriptTypes.PowerShell})
        Assert.Equal({"Command Barcode CMD1 -> S", "Invalid Scan"}, messages("CMD1"))
    End Sub

    <Fact>
    Public Sub NewTriggerGetsScreenAndScriptAndCancelKeepsThem()
        Dim script As New clsScript With {.PowerShellScriptName = "Trigger test script"}
        XmlObject(Of clsScript).Save(script)
        Try
            Dim created As New Dialog(Of FormTriggerAlter)(Function() New FormTriggerAlter().ShowDialog(Nothing, True))
            SetText(created.Form, "RichTextBoxDynPro", "0100")
            SetText(created.Form, "RichTextBoxProgram", "SAPMV45A")
            Click(created.Form, "ButtonAddPowerShellScript")
            Pick(WaitFor(Of FormPowerShellScriptSelect)(), "DataGridView1", script.GUID, "ButtonSelect")
            ReadUntil(created.Form, Function() Find(Of RichTextBox)(created.Form, "RichTextBoxPowerShell").Text, Function(t) t <> "")
            Click(created.Form, "ButtonSave")
            Dim trigger As clsTrigger = created.Result()
            Assert.Equal({"0100", "SAPMV45A", "Error_", "Trigger test script"},
                         {trigger.TriggerDynpro, trigger.TriggerProgram, trigger.TriggerTypeString, trigger.PowershellScripts.Single().PowerShellScriptName})

            Dim edited As New Dialog(Of FormTriggerAlter)(Function() New FormTriggerAlter().ShowDialog(trigger, False))
            SetText(edited.Form, "RichTextBoxDynPro", "9999")
            Click(edited.Form, "ButtonCancel")
            Assert.Null(edited.Result())
            Assert.Equal("0100", trigger.TriggerDynpro)
        Finally
            XmlObject(Of clsScript).Delete(script)
        End Try
    End Sub

    <Fact>
    Public Sub TransactionEditorCancelKeepsTheType()
        Dim transaction As New clsTransaction With {.TransactionName = "Cancel test", .TransactionType = clsTransaction.TransactionTypes.BatchInput}
        Dim edit As New Dialog(Of FormTransactionAlter)(Function() New FormTransactionAlter().ShowDialog(transaction, False))
        OnForm(edit.Form, Sub() Find(Of ComboBox)(edit.Form, "ComboBoxTransactionType").Text = "PowerShell")
        Click(edit.Form, "ButtonCancel")
        Assert.Null(edit.Result())
        Assert.Equal(clsTransaction.TransactionTypes.BatchInput, transaction.TransactionType)
    End Sub

    <Fact>
    Public Sub TriggerTakesScreenFromSapInfoAndCancelKeepsIt()
        SapStandIn.Command("reset")
        SapStandIn.Command("screen SAPMV45A 100")
        Try
            Dim dialog As New Dialog(Of FormTriggerAlter)(Function() New FormTriggerAlter().ShowDialog(Nothing, True))
            Click(dialog.Form, "ButtonMessage")
            Dim screen = Function() OnForm(dialog.Form, Function() Find(Of RichTextBox)(dialog.Form, "RichTextBoxDynPro").Text & " " & Find(Of RichTextBox)(dialog.Form, "RichTextBoxProgram").Text)
            Assert.Equal("100 SAPMV45A", ReadUntil(dialog.Form, screen, Function(t) t <> " "))

            SapStandIn.Command("session")
            Click(dialog.Form, "ButtonMessage")
            Click(WaitFor(Of FormGetSapInfo)(), "ButtonCancel")
            Assert.Equal("No Sap Info selected.", CloseMessageBox())
            Assert.Equal("100 SAPMV45A", screen())
            Click(dialog.Form, "ButtonCancel")
            Assert.Null(dialog.Result())
        Finally
            SapStandIn.Command("reset")
        End Try
    End Sub

    ''' <summary>
    ''' The capture window's SAP GUI poller runs a trigger's script when screen, program and
    ''' status-bar type match, once each time SAP GUI comes to that state, and stops when the window
    ''' closes. A value read on another screen reaches the script, also when that screen stands
    ''' twice in the history.
    ''' </summary>
    <Fact>
    Public Sub CapturePollerRunsTriggerScriptOncePerMatchingState()
        PollerRunsTriggerScriptOncePerMatchingState(Of FormInput)()
    End Sub

    ''' <summary>
    ''' The test input window's poller does the same.
    ''' </summary>
    <Fact>
    Public Sub TestInputPollerRunsTriggerScriptOncePerMatchingState()
        PollerRunsTriggerScriptOncePerMatchingState(Of FormProcessInput)()
    End Sub

    Private Sub PollerRunsTriggerScriptOncePerMatchingState(Of TWindow As {Form, New})()
        Dim folder = TempFolder()
        Dim ps1 = IO.Path.Combine(folder, "trigger.ps1")
        IO.File.WriteAllText(ps1, "param([string]$PathToOutputFile, [string]$NOTE)" & vbLf & "Add-Content -LiteralPath $PathToOutputFile -Value ran:$NOTE")
        Dim note As New clsParameter With {.ParameterName = "NOTE", .ParameterProgram = "SAPMV45A", .ParameterDynpro = "200", .Field = "wnd[0]/usr/txtNOTE"}
        Dim script As New clsScript With {.PowerShellScriptName = "Poller test script", .PathToPowerShellScript = ps1, .PathToOutputFile = IO.Path.Combine(folder, "runs.txt")}
        Dim trigger As New clsTrigger With {.TriggerName = "Poller test trigger", .TriggerDynpro = "100", .TriggerProgram = "SAPMV45A", .TriggerType = clsTrigger.TriggerTypes.Error_}
        trigger.PowershellScripts.Add(script)
        Dim activity As New clsActivity With {.ActivityName = "Poller test activity"}
        activity.Triggers.Add(trigger)
        Dim scanner As New clsScanner With {.ScannerName = "Poller test", .ScannerType = clsScanner.ScannerTypes.Generic, .Active = True}
        scanner.Activities.Add(activity)
        XmlObject(Of clsScript).Save(script)
        XmlObject(Of clsTrigger).Save(trigger)
        XmlObject(Of clsActivity).Save(activity)
        XmlObject(Of clsScanner).Save(scanner)
        XmlObject(Of clsParameter).Save(note)
        SapStandIn.Command("reset")
        SapStandIn.Command("screen SAPMV45A 100")
        SapStandIn.Command("sbar E V1 001 Order blocked")
        Dim runs = Function() If(IO.File.Exists(script.PathToOutputFile), IO.File.ReadAllLines(script.PathToOutputFile).Length, 0)
        Try
            Dim capture = StartAndWaitFor(Of TWindow)(Sub() Call New TWindow().ShowDialog())
            WaitUntil(Function() runs() > 0)
            Thread.Sleep(3000)
            Assert.Equal(1, runs())
            SapStandIn.Command("screen SAPMV45A 200")
            SapStandIn.Command("focus wnd[0]/usr/txtNOTE 4711")
            Thread.Sleep(1000)
            SapStandIn.Command("sbar S V1 002 Saved")
            Thread.Sleep(1000)
            SapStandIn.Command("sbar E V1 001 Order blocked")
            SapStandIn.Command("screen SAPMV45A 100")
            WaitUntil(Function() runs() > 1)
            CloseForm(capture)
            ' Once the window is closed, coming to that state again runs nothing.
            SapStandIn.Command("screen SAPMV45A 200")
            Thread.Sleep(1000)
            SapStandIn.Command("screen SAPMV45A 100")
            Thread.Sleep(2000)
            Assert.Equal({"ran:", "ran:4711"}, IO.File.ReadAllLines(script.PathToOutputFile))
        Finally
            SapStandIn.Command("reset")
            XmlObject(Of clsParameter).Delete(note)
            XmlObject(Of clsScanner).Delete(scanner)
            XmlObject(Of clsActivity).Delete(activity)
            XmlObject(Of clsTrigger).Delete(trigger)
            XmlObject(Of clsScript).Delete(script)
        End Try
    End Sub
End Class
