Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Threading.Tasks

''' <summary>
''' PowerShell scripts (run through pwsh), the script editor and web-script replay.
''' </summary>
Public Class ScriptTests
    <Fact>
    Public Sub ScansOnTransactionAndCommandBarcodeRunPowerShellScripts()
        Dim folder = TempFolder()
        Dim ps1 = Path.Combine(folder, "scan.ps1")
        File.WriteAllText(ps1, "param([string]$PathToOutputFile)" & vbLf & "Set-Content -LiteralPath $PathToOutputFile -Value ran")
        Dim txScript As New clsScript With {.PowerShellScriptName = "Transaction test", .PathToPowerShellScript = ps1, .PathToOutputFile = Path.Combine(folder, "tx.txt")}
        Dim bcScript As New clsScript With {.PowerShellScriptName = "Barcode test", .PathToPowerShellScript = ps1, .PathToOutputFile = Path.Combine(folder, "bc.txt")}
        Dim transaction As New clsTransaction With {.TransactionName = "Script test", .TransactionType = clsTransaction.TransactionTypes.PowerShell, .PowerShellScript = txScript}
        transaction.RegExValids.Add(New Regex("^MAT"))
        Dim barcode As New clsBarcode With {.BarcodeValue = "CMD-SCRIPT"}
        barcode.PowershellScripts.Add(bcScript)
        Dim activity As New clsActivity
        activity.Transactions.Add(transaction)
        activity.Barcodes.Add(barcode)
        Dim scanner As New clsScanner With {.ScannerName = "Script test", .ScannerType = clsScanner.ScannerTypes.Generic, .Active = True}
        scanner.Activities.Add(activity)
        XmlObject(Of clsScript).Save(txScript)
        XmlObject(Of clsScript).Save(bcScript)
        XmlObject(Of clsTransaction).Save(transaction)
        XmlObject(Of clsBarcode).Save(barcode)
        XmlObject(Of clsActivity).Save(activity)
        XmlObject(Of clsScanner).Save(scanner)
        Try
            Dim capture = StartAndWaitFor(Of FormInput)(Sub() Call New FormInput().ShowDialog())
            ' The status label is set by the timer that Load starts last.
            ReadUntil(capture, Function() Find(Of Label)(capture, "LabelSoapServerStatus").Text, Function(x) x <> "xxx")
            For Each scan In {"MAT4711", "CMD-SCRIPT"}
                OnForm(capture, Sub()
                                    ' A keyboard scan counts when typed within this many ms (default 0).
                                    Find(Of TextBox)(capture, "TextBoxTime").Text = "60000"
                                    Find(Of TextBox)(capture, "TextBoxInput").Text = scan
                                    Find(Of Button)(capture, "ButtonProcess").PerformClick()
                                    Find(Of TextBox)(capture, "TextBoxTime").Text = "0"
                                End Sub)
            Next
            WaitUntil(Function() File.Exists(txScript.PathToOutputFile) AndAlso File.Exists(bcScript.PathToOutputFile))
            CloseForm(capture)
            Assert.Equal("ran", File.ReadAllText(txScript.PathToOutputFile).Trim())
            Assert.Equal("ran", File.ReadAllText(bcScript.PathToOutputFile).Trim())
        Finally
            XmlObject(Of clsScanner).Delete(scanner)
            XmlObject(Of clsActivity).Delete(activity)
            XmlObject(Of clsBarcode).Delete(barcode)
            XmlObject(Of clsTransaction).Delete(transaction)
            XmlObject(Of clsScript).Delete(txScript)
            XmlObject(Of clsScript).Delete(bcScript)
        End Try
    End Sub

    <Fact>
    Public Sub ExecuteScriptBindsNamedParametersCopiesMemoryValuesAndReportsFailures()
        Dim ps1 = Path.Combine(TempFolder(), "p.ps1")
        Dim output = ps1 & ".txt"
        File.WriteAllText(ps1, "param([string]${MARA-BRGEW}, [string]$PathToOutputFile)" & vbLf & "Set-Content -LiteralPath $PathToOutputFile -Value ${MARA-BRGEW}")
        Call New clsScript().ExecuteScript(ps1, New Hashtable From {{"MARA-BRGEW", "12,5"}, {"PathToOutputFile", output}})
        Assert.Equal("12,5", File.ReadAllText(output).Trim())

        ' Parameter type: the memory value goes to the same-named parameter of the latest entry;
        ' without a list nothing happens (no exception, no message).
        Dim target As New clsParameter With {.ParameterName = "LGORT"}
        Dim script As New clsScript With {.ScriptType = clsScript.ScriptTypes.Parameter, .MParameter = New clsParameter With {.ParameterName = "LGORT", .ParameterValue = "0001"}}
        script.ExecuteScript("", Nothing, New List(Of FormInput.SapInfos) From {New FormInput.SapInfos With {.ParameterList = New List(Of clsParameter) From {target}}})
        Assert.Equal("0001", target.ParameterValue)
        Assert.True(Task.Run(Sub() script.ExecuteScript("", Nothing, Nothing)).Wait(10000))

        ' A script that throws is reported in a message box, not thrown to the caller.
        File.WriteAllText(ps1, "throw 'boom'")
        Dim run = Task.Run(Sub() Call New clsScript().ExecuteScript(ps1))
        CloseForm(WaitFor(Of Form)())
        Assert.True(run.Wait(10000))
    End Sub

    <Fact>
    Public Sub ScriptEditorSavesAndReturnsToItsCaller()
        Dim ps1 = Path.Combine(TempFolder(), "edit.ps1")
        File.WriteAllText(ps1, "'old'")
        Dim script As New clsScript With {.PowerShellScriptName = "Editor test", .PathToPowerShellScript = ps1}
        XmlObject(Of clsScript).Save(script)
        Try
            Dim returned As clsScript = Nothing
            Dim editor = StartAndWaitFor(Of FormPowerShellScriptAlter)(Sub() returned = New FormPowerShellScriptAlter().ShowDialog(script, False, Nothing))
            OnForm(editor, Sub()
                               Find(Of RichTextBox)(editor, "RichTextBoxPowerShellScriptName").Text = "Edited"
                               Find(Of RichTextBox)(editor, "RichTextBoxPowerShellScript").Text = "'new'"
                               Find(Of Button)(editor, "ButtonSave").PerformClick()
                           End Sub)
            WaitUntil(Function() returned IsNot Nothing, 10)
            Assert.Equal("Edited", returned?.PowerShellScriptName)
            Assert.Equal("'new'", File.ReadAllText(ps1).Trim())
            Assert.Equal("Edited", XmlObject(Of clsScript).Load(script.GUID).PowerShellScriptName)

            ' Types a file name into Mono's file dialog and presses its Open or Save button.
            Dim chooseFile = Sub(pFileName As String)
                                 Dim fileForm As Form = Nothing
                                 WaitUntil(Function()
                                               fileForm = OpenForms().FirstOrDefault(Function(f) f.GetType().Name = "DialogForm" AndAlso f.Visible)
                                               Return fileForm IsNot Nothing
                                           End Function)
                                 Dim fileDialog = fileForm.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fileForm)
                                 Dim dialogControl = Function(pName As String) DirectCast(GetType(FileDialog).GetField(pName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fileDialog), Control)
                                 OnForm(fileForm, Sub() dialogControl("fileNameComboBox").Text = pFileName)
                                 fileForm.BeginInvoke(Sub() DirectCast(dialogControl("openSaveButton"), Button).PerformClick())
                             End Sub

            ' Browsing to another file shows that file's script in place of the one loaded.
            Dim other = Path.Combine(TempFolder(), "other.ps1")
            File.WriteAllText(other, "'other'")
            editor = StartAndWaitFor(Of FormPowerShellScriptAlter)(Sub() returned = New FormPowerShellScriptAlter().ShowDialog(script, False, Nothing))
            Click(editor, "ButtonPathToPowerShellScript")
            chooseFile(other)
            Assert.Equal("'other'", ReadUntil(editor, Function() Find(Of RichTextBox)(editor, "RichTextBoxPowerShellScript").Text.Trim(), Function(x) x <> "'new'"))
            Click(editor, "ButtonCancel")
            WaitClosed(editor)

            ' Save As to a place that cannot be written is reported, and the script keeps its file.
            returned = Nothing
            editor = StartAndWaitFor(Of FormPowerShellScriptAlter)(Sub() returned = New FormPowerShellScriptAlter().ShowDialog(script, False, Nothing))
            Click(editor, "ButtonSaveAs")
            chooseFile("/proc/ScanTX-test.ps1")
            Assert.Contains("/proc/ScanTX-test.ps1", CloseMessageBox())
            WaitUntil(Function() returned IsNot Nothing, 10)
            Assert.Equal(ps1, returned?.PathToPowerShellScript)
        Finally
            XmlObject(Of clsScript).Delete(script)
        End Try
    End Sub

    <Fact>
    Public Sub WebScriptReplayEndsWithFailureWhenPageNeverCompletes()
        Dim webScript As New clsWebScript With {.Timeout = 1}
        webScript.ControlElements.Add(New clsControlElement With {.Action = clsControlElement.EnumAction.Go, .Value = "http://127.0.0.1:6661/"})
        Dim reports As List(Of ExecuteReport) = Nothing
        Dim replay As New Thread(Sub()
                                     Using capture As New FormInput
                                         reports = GetType(FormInput).GetMethod("RunWebScript", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(capture, {"MAT4711", webScript})
                                     End Using
                                 End Sub)
        replay.SetApartmentState(ApartmentState.STA)
        replay.Start()
        Assert.True(replay.Join(20000))
        Assert.False(reports.Single().Success)
        Assert.Contains("not completed", reports.Single().CustomErrorMessage)
    End Sub
End Class
