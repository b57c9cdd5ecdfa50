Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Text

''' <summary>
''' Scans fed on loopback into the capture window opened from the main window. Every scanner runs
''' one activity whose transaction only takes scans starting with 9, so "4711" gives the report
''' "Only9: No valid Validation Rule (RegExpression)." without any SAP or script stand-in.
''' </summary>
Public Class CaptureTests
    Implements IDisposable

    Private Const NoValidRule As String = "Only9: No valid Validation Rule (RegExpression)."
    Private ReadOnly _transaction As New clsTransaction With {.TransactionName = "Only9"}
    Private ReadOnly _activity As New clsActivity With {.ActivityName = "Act9"}
    Private ReadOnly _scanners As New List(Of clsScanner)
    Private _main As FormTreeView

    Public Sub New()
        _transaction.RegExValids.Add(New RegularExpressions.Regex("^9"))
        XmlObject(Of clsTransaction).Save(_transaction)
        _activity.Transactions.Add(_transaction)
        XmlObject(Of clsActivity).Save(_activity)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            If form IsNot _main AndAlso form.Visible Then CloseForm(form)
        Next
        If _main IsNot Nothing Then
            ' The main window shows itself again once the capture dialog has returned.
            ReadUntil(_main, Function() _main.Visible, Function(x) x)
            CloseForm(_main)
        End If
        _scanners.ForEach(Sub(s) XmlObject(Of clsScanner).Delete(s))
        XmlObject(Of clsActivity).Delete(_activity)
        XmlObject(Of clsTransaction).Delete(_transaction)
    End Sub

    Private Function AddScanner(pName As String, pType As clsScanner.ScannerTypes, Optional pActive As Boolean = True) As clsScanner
        Dim scanner As New clsScanner With {.ScannerName = pName, .ScannerType = pType, .Active = pActive}
        scanner.Activities.Add(_activity)
        XmlObject(Of clsScanner).Save(scanner)
        _scanners.Add(scanner)
        Return scanner
    End Function

    ''' <summary>
    ''' Main window, toolbar "Start Capture": the capture window opens as its dialog.
    ''' </summary>
    Private Function StartCapture(Optional pWhileLoading As Action = Nothing) As FormInput
        _main = StartMain()
        ClickLater(_main, _main.ToolStripButtonStartCapture)
        pWhileLoading?.Invoke()
        Dim capture = WaitFor(Of FormInput)()
        ' Load ends by starting Timer1, after it has opened the channels and set "Max. time diff".
        ReadUntil(capture, Function() capture.Timer1.Enabled, Function(x) x)
        Return capture
    End Function

    ''' <summary>
    ''' Types a scan into a capture or test-input window's box and processes it, with time to spare.
    ''' </summary>
    Private Shared Sub ScanByKeyboard(pForm As Form, pScan As String)
        OnForm(pForm, Sub()
                          Find(Of TextBox)(pForm, "TextBoxTime").Text = "100000"
                          Find(Of TextBox)(pForm, "TextBoxInput").Text = pScan
                          Find(Of Button)(pForm, "ButtonProcess").PerformClick()
                      End Sub)
    End Sub

    ''' <summary>
    ''' Closes a capture or test-input window: its scan worker stops, so a scan queued afterwards
    ''' stays in the list.
    ''' </summary>
    Private Shared Sub ClosingStopsTheWorker(pForm As Form)
        CloseForm(pForm)
        Threading.Thread.Sleep(500)
        Dim pending = DirectCast(pForm.GetType().GetField("_pendingScans", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(pForm), List(Of Scan))
        SyncLock pending
            pending.Add(New Scan With {.mx = "4711", .ScannerType = clsScanner.ScannerTypes.Generic})
        End SyncLock
        Threading.Thread.Sleep(1000)
        Assert.Single(pending)
    End Sub

    Private Shared Function WaitForLine(pForm As Form, pListName As String, pLine As String) As List(Of String)
        Return ReadUntil(pForm, Function() Find(Of ListBox)(pForm, pListName).Items.Cast(Of Object)().Select(Function(x) CStr(x)).ToList(),
                         Function(x) x.Contains(pLine))
    End Function

    Private Shared Function GridNames(pForm As Form) As List(Of String)
        Return OnForm(pForm, Function() Find(Of DataGridView)(pForm, "DataGridView1").Rows.Cast(Of DataGridViewRow)().Select(Function(r) DirectCast(r.DataBoundItem, clsScanner).ScannerName).ToList())
    End Function

    Private Shared Function PostWriteData(pSender As String, pScan As String) As String
        Using client As New WebClient()
            client.Headers.Add("Content-Type", "text/xml; charset=utf-8")
            client.Headers.Add("SOAPAction", """http://tempuri.org/IDataService/WriteData""")
            Return client.UploadString("http://localhost:6525/DataService",
                "<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body><WriteData xmlns=""http://tempuri.org/""><pSender>" &
                pSender & "</pSender><pScan>" & pScan & "</pScan></WriteData></s:Body></s:Envelope>")
        End Using
    End Function

    <Fact>
    Public Sub CaptureWindowListsActiveScannersAndF11GoesBackToMainWindow()
        AddScanner("Capture keyboard", clsScanner.ScannerTypes.Generic)
        AddScanner("Capture inactive", clsScanner.ScannerTypes.Generic, False)
        Dim capture = StartCapture()
        Assert.Equal({"Capture keyboard"}, GridNames(capture))

        OnForm(capture, Sub() GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Find(Of TextBox)(capture, "TextBoxInput"), {New KeyEventArgs(Keys.F11)}))
        Assert.True(ReadUntil(_main, Function() _main.Visible AndAlso Not capture.Visible, Function(x) x))
    End Sub

    ''' <summary>
    ''' With auto-start set, capture opens once, when the main window first shows: leaving it goes
    ''' back to the main window.
    ''' </summary>
    <Fact>
    Public Sub AutoStartCaptureRunsOnceWhenTheMainWindowFirstShows()
        AddScanner("Capture keyboard", clsScanner.ScannerTypes.Generic)
        Settings.AutoStartCaptureMode = True
        Try
            CloseForm(StartAndWaitFor(Of FormInput)(Sub() Service1.Main()))
            _main = WaitFor(Of FormTreeView)()
            Assert.Throws(Of TimeoutException)(Function() WaitFor(Of FormInput)(3))
        Finally
            Settings.AutoStartCaptureMode = False
        End Try
    End Sub

    ''' <summary>
    ''' An exception in a window's handler (letters in "Max. time diff", then a key in the input box)
    ''' is shown, as on Windows, and capture goes on.
    ''' </summary>
    <Fact>
    Public Sub ExceptionInAWindowIsShownAndCaptureGoesOn()
        AddScanner("Capture keyboard", clsScanner.ScannerTypes.Generic)
        Dim capture = StartCapture()
        SetText(capture, "TextBoxTime", "abc")
        TypeLater(Find(Of TextBox)(capture, "TextBoxInput"), "4"c)
        Assert.Contains("""abc""", CloseMessageBox())
        ' Every start of Sub Main in this test run added its handler: one box each.
        Do While WaitForMessageBox(2) IsNot Nothing
            CloseMessageBox()
        Loop
        ScanByKeyboard(capture, "4711")
        WaitForLine(capture, "ListBoxMessages", NoValidRule)
    End Sub

    <Fact>
    Public Sub KeyboardScanRunsActivitiesIntoTheList()
        AddScanner("Capture keyboard", clsScanner.ScannerTypes.Generic)
        Dim capture = StartCapture()
        ScanByKeyboard(capture, "4711")
        Dim lines = WaitForLine(capture, "ListBoxMessages", NoValidRule)
        Assert.Equal({"Received input: 4711", NoValidRule}, lines.Skip(lines.IndexOf("Received input: 4711")))
        ClosingStopsTheWorker(capture)
    End Sub

    <Fact>
    Public Sub SoapClientIsAnsweredWithTheReport()
        AddScanner("Capture soap", clsScanner.ScannerTypes.SOAP)
        Dim capture = StartCapture()
        OnForm(capture, Sub() Find(Of Button)(capture, "ButtonStartSoapServer").PerformClick())

        Dim answer = PostWriteData("lin1", "4711")
        Assert.Contains(">" & NoValidRule & "</d4p1:ResponseString><d4p1:Success>false<", answer)
        Assert.Contains(">The transmitted data is invalid<", PostWriteData(" ", "4711"))
        Assert.Contains("Received input (SOAP): 4711", WaitForLine(capture, "ListBoxMessages", NoValidRule))

        CloseForm(capture)
        Assert.Throws(Of WebException)(Function() PostWriteData("lin1", "4711"))
    End Sub

    <Fact>
    Public Sub SoapWithoutCaptureWindowGetsFailureAnswer()
        _main = StartMain()
        OnForm(_main, Sub() _main.ToolStripButtonDeveloper.PerformClick())
        Dim developer = WaitFor(Of FormMain)()
        OnForm(developer, Sub() Find(Of Button)(developer, "ButtonStartSoapSever").PerformClick())
        Try
            Assert.Contains(">No capture window with a SOAP scanner took the scan</d4p1:ResponseString><d4p1:Success>false<", PostWriteData("lin1", "4711"))
        Finally
            OnForm(developer, Sub() Find(Of Button)(developer, "ButtonStopSoapServer").PerformClick())
        End Try
    End Sub

    <Fact>
    Public Sub UnlicensedSoapTakesHundredScansThenReportsTheLimitWithoutABoxOnEveryTick()
        AddScanner("Capture soap", clsScanner.ScannerTypes.SOAP)
        StartCapture()
        Dim answers = Enumerable.Range(1, 101).Select(Function(i) New DataService().WriteData("lin1", "4711")).ToList()
        Assert.Equal(NoValidRule, answers(99).ResponseString)
        Assert.False(answers(100).Success)
        Assert.Equal("Test Licence: limit reached.", answers(100).ResponseString)
        ' The capture window's timer ticks every 500 ms.
        Assert.Null(WaitForMessageBox(3))
    End Sub

    <Fact>
    Public Sub TcpScanIsAnsweredWithSendParametersAndClosingEndsTheListener()
        Dim phone = AddScanner("Capture phone", clsScanner.ScannerTypes.scanTXM)
        phone.PandaSetting.Port = "6642"
        phone.PandaSetting.UseEndOfTransmission = True
        For Each result In {"OK", "NOK"}
            phone.PandaSetting.SendParameters.Add(New clsServerSendParameter With {.Result = result, .Name = "ACK", .Value = result, .Active = True})
        Next
        XmlObject(Of clsScanner).Save(phone)
        Dim capture = StartCapture()

        Using client As New TcpClient("127.0.0.1", 6642)
            Dim stream = client.GetStream()
            stream.ReadTimeout = 20000
            Dim ask = Function(text As String)
                          Dim bytes = Encoding.ASCII.GetBytes(text & vbCr)
                          stream.Write(bytes, 0, bytes.Length)
                          Dim buffer(4095) As Byte
                          Return Encoding.ASCII.GetString(buffer, 0, stream.Read(buffer, 0, buffer.Length))
                      End Function
            Assert.Equal("pong", ask("Ping"))
            Assert.Equal("<?xml version=""1.0"" encoding=""utf-8""?><Document><ACK>NOK</ACK></Document>", ask("4711"))
        End Using
        Assert.Contains(NoValidRule, WaitForLine(capture, "ListBoxMessages", "Received input (tcpip socket): 4711"))

        CloseForm(capture)
        Assert.Throws(Of SocketException)(Function() New TcpClient("127.0.0.1", 6642))
    End Sub

    <Fact>
    Public Sub TcpSendParameterTypedInTheScannerSettingsComesBackOnSave()
        Dim phone As New clsScanner With {.ScannerName = "Capture phone", .ScannerType = clsScanner.ScannerTypes.scanTXM}
        ' As the scanner editor's settings button opens it for a new scanner.
        Dim dialog As New Dialog(Of FormPandaSettings)(Function() New FormPandaSettings().ShowDialog(phone, True))
        Dim grid = Find(Of DataGridView)(dialog.Form, "DataGridViewParametersToSend")
        OnForm(dialog.Form, Sub()
                                dialog.Form.TabControlParametersToSend.SelectTab(1)
                                grid.CurrentCell = grid.Rows(grid.Rows.Count - 1).Cells(0)
                                For lColumn = 0 To 2
                                    grid.CurrentCell = grid.Rows(grid.CurrentCell.RowIndex).Cells(lColumn)
                                    grid.BeginEdit(False)
                                    grid.EditingControl.Text = {"OK", "SND", "1"}(lColumn)
                                    grid.NotifyCurrentCellDirty(True)
                                Next
                                grid.CurrentCell = grid.Rows(0).Cells(0)
                            End Sub)
        Click(dialog.Form, "ButtonDeleteRow")
        Click(dialog.Form, "ButtonSave")
        Dim rows = DirectCast(dialog.Result(), clsScanner.PandaSettings).SendParameters
        Assert.Same(phone.PandaSetting.SendParameters, rows)
        Assert.Equal({"OK TON BP", "OK LED LG", "NOK ACK NOK", "NOK TON BPL", "NOK LED LR", "OK SND 1"}, rows.Select(Function(p) p.Result & " " & p.Name & " " & p.Value))
    End Sub

    <Fact>
    Public Sub TcpPortInUseIsReportedAndClosingDoesNotFault()
        Dim phone = AddScanner("Capture phone", clsScanner.ScannerTypes.scanTXM)
        phone.PandaSetting.Port = "6643"
        XmlObject(Of clsScanner).Save(phone)
        AddScanner("Capture keyboard", clsScanner.ScannerTypes.Generic)
        Dim other As New TcpListener(IPAddress.Any, 6643)
        other.Start()
        Try
            Dim capture = StartCapture(Sub()
                                           Dim box = WaitForMessageBox()
                                           Assert.StartsWith("Error: The Port is in use allready.", MessageText(box))
                                           Answer(box, "OK")
                                       End Sub)
            Assert.Equal({"Capture keyboard"}, GridNames(capture))
            CloseForm(capture)
        Finally
            other.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub ZebraScanRunsActivitiesAndSendsRejectSequence()
        Dim zebra = AddScanner("Capture zebra", clsScanner.ScannerTypes.Zebra)
        zebra.ZebraSetting.SerialNumber = CoreScanner.CCoreScannerClass.SerialNumber
        zebra.ZebraSetting.AcceptedSequence = New List(Of Integer) From {0}
        zebra.ZebraSetting.RejectedSequence = New List(Of Integer) From {6, 62}
        XmlObject(Of clsScanner).Save(zebra)
        Dim out = Console.Out
        Dim commands As New StringWriter()
        Console.SetOut(TextWriter.Synchronized(commands))
        Try
            Dim capture = StartCapture()
            File.AppendAllText(CoreScanner.CCoreScannerClass.FeedPath, "4711" & vbLf)
            Assert.Contains("Received input (Zebra): 4711", WaitForLine(capture, "ListBoxMessages", NoValidRule))
            Dim action = "CoreScanner: ExecCommand 6000 <inArgs><scannerID>1</scannerID><cmdArgs><arg-int>{0}</arg-int>"
            Dim sent = ReadUntil(capture, Function() commands.ToString(), Function(x) x.Contains(String.Format(action, 62)))
            Assert.InRange(sent.IndexOf(String.Format(action, 6)), 0, sent.IndexOf(String.Format(action, 62)))
        Finally
            Console.SetOut(out)
            File.Delete(CoreScanner.CCoreScannerClass.FeedPath)
        End Try
    End Sub

    <Fact>
    Public Sub ZebraActionHelpOpensAgainAfterItWasClosed()
        Dim dialog As New Dialog(Of FormSymbolScanner)(Function() New FormSymbolScanner().ShowDialog(CType(Nothing, clsScanner.ZebraSettings)))
        Dim link = Find(Of LinkLabel)(dialog.Form, "LinkLabelTestActionHelp")
        For i = 1 To 2
            RaiseLater(link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
            Dim help = WaitFor(Of FormZebraScannerActionHelp)()
            ' Mono can drop a Close that comes while Show still waits for the window to appear, so
            ' it is closed until it is gone.
            WaitUntil(Function()
                          If help.IsHandleCreated Then CloseForm(help)
                          Return Not help.IsHandleCreated
                      End Function)
            Assert.False(help.IsHandleCreated)
        Next
        CloseForm(dialog.Form)
        Assert.Null(dialog.Result())
    End Sub

    <Fact>
    Public Sub SharedComPortWarningAnsweredYesClosesOnce()
        For Each name In {"Capture serial 1", "Capture serial 2"}
            AddScanner(name, clsScanner.ScannerTypes.RS232).RS232Setting.COMPort = "COM7"
        Next
        _scanners.ForEach(Sub(s) XmlObject(Of clsScanner).Save(s))
        Dim edited As New clsScanner With {.ScannerName = "Capture serial 3", .ScannerType = clsScanner.ScannerTypes.RS232, .Active = True}
        edited.RS232Setting.COMPort = "COM7"
        Dim result As clsScanner = Nothing
        Dim form = StartAndWaitFor(Of FormScannerAlter)(Sub() result = New FormScannerAlter().ShowDialog(edited))
        form.BeginInvoke(Sub() Find(Of Button)(form, "ButtonSave").PerformClick())
        Dim box = WaitForMessageBox()
        Assert.StartsWith("The selected COM-Port is already in use", MessageText(box))
        Answer(box, "Yes")
        Assert.True(Threading.SpinWait.SpinUntil(Function() result IsNot Nothing, 10000))
        Assert.Same(edited, result)
    End Sub

    <Fact>
    Public Sub SerialPortThatFailsToOpenIsReportedAndCaptureGoesOn()
        Dim serial = AddScanner("Capture serial", clsScanner.ScannerTypes.RS232)
        serial.RS232Setting = New clsScanner.RS232Settings With {.COMPort = "/dev/ttyScanTXNone", .BaudRate = 9600, .DataBits = 8, .StopBits = IO.Ports.StopBits.One}
        XmlObject(Of clsScanner).Save(serial)
        AddScanner("Capture keyboard", clsScanner.ScannerTypes.Generic)
        Dim capture = StartCapture(Sub()
                                       Dim box = WaitForMessageBox()
                                       Assert.Equal("An error occurred while creating RS232 connection. (Capture serial)", MessageText(box))
                                       Answer(box, "OK")
                                   End Sub)
        Assert.Equal({"Capture keyboard"}, GridNames(capture))
        Assert.Null(WaitForMessageBox(1))
    End Sub

    <Fact>
    Public Sub TestInputWindowShowsEveryResult()
        AddScanner("Capture keyboard", clsScanner.ScannerTypes.Generic)
        _main = StartMain()
        OnForm(_main, Sub() _main.ToolStripButtonDeveloper.PerformClick())
        Dim developer = WaitFor(Of FormMain)()
        ' Posted through the main window, on the same thread: Mono can lose a call posted to a window just shown.
        _main.BeginInvoke(Sub() Find(Of Button)(developer, "ButtonTestInput").PerformClick())
        Dim test = WaitFor(Of FormProcessInput)()
        ' Load ends by starting Timer1; before that it would reset "Max. time diff".
        ReadUntil(test, Function() test.Timer1.Enabled, Function(x) x)
        For Each scan In {"4711", "9123"}
            ScanByKeyboard(test, scan)
        Next
        Assert.Contains(NoValidRule, WaitForLine(test, "ListBox1", "Invalid BatchInput"))
        ClosingStopsTheWorker(test)
    End Sub
End Class
