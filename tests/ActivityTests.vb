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
End Class
