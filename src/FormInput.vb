Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Text.RegularExpressions
Imports GlobalModule
Imports mshtml
''' <summary>
''' Main capture window. Every input channel ends in a scanner's ProcessCompeleteScan or in
''' RunWebScript: the generic keyboard box, SOAP, TCP socket, RS232, Zebra and BLE beacons. The
''' reports are shown in ListBoxMessages. Keyboard and saved SOAP scans are queued in _pendingScans
''' for BackgroundWorker1, and Timer2 shows their results one per tick. Socket, serial and Zebra
''' events process the scan on the event's own thread and answer the device directly.
''' </summary>
Public Class FormInput
#Region "Declarations"

    ''' <summary>
    ''' Scanners read from XML storage; only entries with Active set survive Load, and the same list
    ''' instance is bound to DataGridView1 and handed to BackgroundWorker1.
    ''' </summary>
    Private _scanners As List(Of clsScanner)
    ''' <summary>
    ''' Every parameter definition, not filtered. The window worker writes ParameterValue on these
    ''' objects while it reads SAP screens.
    ''' </summary>
    Private _parameters As List(Of clsParameter)
    ''' <summary>
    ''' FIFO of scans waiting for BackgroundWorker1. It is filled by ProcessInput and Timer1 on the
    ''' UI thread and drained from index 0 by the worker, so every add or remove takes a SyncLock on
    ''' the list.
    ''' </summary>
    Private _pendingScans As New List(Of Scan)
    ''' <summary>
    ''' FIFO of reports waiting to be shown. It is appended by the worker and ProcessSOAPScan under
    ''' SyncLock and consumed one entry per Timer2 tick.
    ''' </summary>
    Private _results As New List(Of GlobalModule.ScanResult)
    ''' <summary>
    ''' Created only when a BLE scanner is configured; WithEvents lets BleReceiver_newBeaconNear
    ''' receive its newBeaconNear event.
    ''' </summary>
    Private WithEvents BLEReceiver As clsBleReceiver = Nothing
    ''' <summary>
    ''' Replaced on every PandaWebserviceSetup call, so with several Panda or scanTXM scanners it
    ''' holds the settings of the last one set up.
    ''' </summary>
    Private WebServer As clsWebServer = Nothing
    ''' <summary>
    ''' Serial ports opened in Load. FormClosing closes each of them and detaches its DataReceived
    ''' handler.
    ''' </summary>
    Private ports As New List(Of SerialPort)
    ''' <summary>
    ''' Maps each opened SerialPort to the clsScanner it was built from. port_DataReceived uses this
    ''' table to find the scanner from the event sender.
    ''' </summary>
    Private indiciesConnection As New Hashtable()
    ''' <summary>
    ''' History of SAP GUI screens, one entry per screen, program and message type. It is built only
    ''' by the window worker and stays Nothing while that worker is not running. The worker replaces
    ''' the list instead of changing it, so a reader can keep the list it fetched.
    ''' </summary>
    Private SapInfoList As List(Of SapInfos)
    ''' <summary>
    ''' Debounce records for BLE points, created together with the BLE receiver and pruned by
    ''' IsPeriodOfTimeOver.
    ''' </summary>
    Private blePointEventList As List(Of BlePointEventTimeStamp)
    ''' <summary>
    ''' Device entry looked up by serial number in SetZebraScannerSettings.
    ''' </summary>
    Private currentScanner As ScanTX.Zebra.clsZebraScanner.Scanner
    ''' <summary>
    ''' Set by WebBrowser1_NewWindow so that the next DocumentCompleted call is ignored.
    ''' </summary>
    Friend _isNewWindow As Boolean
    ''' <summary>
    ''' Handshake between navigation and web scripts: Navigate clears it, DocumentCompleted sets it
    ''' once the top-level page is complete, and WaitForComplete polls it.
    ''' </summary>
    Friend _isDocumentCompleted As Boolean
    Friend _isWebScriptRunning As Boolean
    ''' <summary>
    ''' DOM of the last fully loaded top-level page. RunWebScript searches it for every element, so
    ''' it is Nothing until the first page completes.
    ''' </summary>
    Friend _document As mshtml.HTMLDocument = Nothing
    ''' <summary>
    ''' The Panda or scanTXM scanner whose activities and send parameters the socket handlers use.
    ''' </summary>
    Private _pandaScanner As clsScanner = Nothing

    ''' <summary>
    ''' Request strings registered with the socket listener; Listener_OnAnfrage answers each one
    ''' with a fixed reply.
    ''' </summary>
    Const CLIENTANFRAGE_LIZENZ = "IsLicenseValid"
    Const CLIENTANFRAGE_PING = "Ping"
    ''' <summary>
    ''' TCP listener created by InitSocketScanner and stopped by CloseSocket when the form has
    ''' closed.
    ''' </summary>
    Private WithEvents M_Socket As SocketListener

    ''' <summary>
    ''' Number of inputs each channel accepts without a licence. Each channel keeps its own counter,
    ''' so the 101st call on one channel is refused while the other channels still work.
    ''' </summary>
    Public Const maxCallsTest As Integer = 100

    ''' <summary>
    ''' Argument bundle for BackgroundWorker1. Its members are references to the form's own lists,
    ''' so the worker and the UI thread share the same queue and result list.
    ''' </summary>
    Private Structure BGWStruct
        Public scans As List(Of Scan)
        Public scanners As List(Of clsScanner)
        Public results As List(Of GlobalModule.ScanResult)
    End Structure

    ''' <summary>
    ''' One observed SAP GUI state. ParameterList holds the parameters read on that screen plus
    ''' every Memory parameter, and TimeStamp is when it was read.
    ''' </summary>
    Public Structure SapInfos
        Public ScreenNumber As String
        Public Program As String
        Public MessageType As String
        Public ParameterList As List(Of clsParameter)
        Public TimeStamp As DateTime
    End Structure
#End Region

#Region "Read from INI"
    ''' <summary>
    ''' Read once when the form is constructed. Load reads LOGLEVEL again, so a change in the INI
    ''' takes effect on each new window. Default values: log level 1, 1000 list items, and a 50 ms
    ''' SAP GUI poll.
    ''' </summary>
    Private _LogLevel As Integer = CPreadInt("LOGLEVEL", 1)
    Private _MAXinputItems As Integer = CPreadInt("MAXinputItems", 1000)
    Private _periodSAPGUIread As Integer = CPreadInt("periodSAPGUIread", 50)
#End Region

    ''' <summary>
    ''' Set only by F11, so the EXITONCLOSE check in FormInput_Closing lets the user return to the
    ''' menu without ending the process.
    ''' </summary>
    Private _backtoMenu As Boolean = False

    ''' <summary>
    ''' Delegate with AddLog's signature; AddLog and SetBarcodeText pass it to Invoke to re-enter
    ''' themselves on the UI thread.
    ''' </summary>
    Private Delegate Sub AddLogDelegate(ByVal pText As String)

    ''' <summary>
    ''' Time of the last keystroke or accepted Enter. TextBoxInput_TextChanged and ProcessInput
    ''' measure the gap from it to tell scanner bursts from manual typing.
    ''' </summary>
    Private oldTimeStamp As DateTime = Now
    Private _formRejected As New FormRejected

#Region "Load, Close, ..."
    ''' <summary>
    ''' Closes the shared Zebra device and detaches its barcode handler; any failure there is
    ''' ignored so closing can go on.
    ''' </summary>
    Private Sub FormInput_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        If Not IsNothing(zebraScanner) Then
            Try
                zebraScanner.Close()
                RemoveHandler zebraScanner.OnBarcodeScanned, AddressOf OnBarcodeScanned
            Catch ex As Exception
            End Try
        End If
        ' End stops the whole process at once, so with EXITONCLOSE set, closing the window ends
        ' the application unless F11 asked for the menu.
        If CPreadBool("EXITONCLOSE", False) And Not _backtoMenu Then
            End
        End If
    End Sub
    ''' <summary>
    ''' Saves the keystroke delay and auto-focus choice. It then requests cancellation of both
    ''' workers and releases the serial ports before the SOAP server and BLE watcher are stopped.
    ''' </summary>
    Private Sub FormInput_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' CInt throws on a non-numeric delay text, and the rest of this handler then does not run.
        Settings.MaxDelay = CInt(TextBoxTime.Text)
        Settings.AutoFocus = CheckBoxAutoFocus.Checked
        If Me.BackgroundWorker1.WorkerSupportsCancellation Then
            Me.BackgroundWorker1.CancelAsync()
        End If
        If Me.BackgroundWorkerWindowChanged.WorkerSupportsCancellation Then
            Me.BackgroundWorkerWindowChanged.CancelAsync()
        End If
        For Each port As SerialPort In Me.ports
            If port.IsOpen Then
                port.Close()
            End If
            RemoveHandler port.DataReceived, AddressOf port_DataReceived
        Next
        ' CancelAsync has already set CancellationPending, so these loops end at once. They do not
        ' wait for DoWork to return.
        Do Until Me.BackgroundWorker1.CancellationPending
        Loop
        Do Until Me.BackgroundWorkerWindowChanged.CancellationPending
        Loop
        If GlobalModule.IsSoapServerRunning Then
            GlobalModule.StopSoapServer()
        End If
        If Not IsNothing(BLEReceiver) Then
            StopWatcher()
        End If
        RemoveHandler WebBrowser1.GotFocus, AddressOf Me.WebBrowser1_GotFocus
    End Sub
    Private Sub FormInput_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        captureForm = Nothing
        CloseSocket()
    End Sub

    ''' <summary>
    ''' Sets up the browser control, loads parameters and scanners, and opens a connection for each
    ''' scanner type. It removes scanners that failed, hides controls for absent channel types,
    ''' starts the background workers and sizes the window.
    ''' </summary>
    Private Sub FormInput_Load(sender As Object, e As EventArgs) Handles Me.Load
        _LogLevel = CPreadInt("LOGLEVEL", 1)
        ' Applies the IE emulation setting for WebBrowser1. Per the note below, the call is always
        ' repeated, so the setting is written at least once on every load.
        If Not WebBrowserEmulator.IsBrowserEmulationSet() Then
            WebBrowserEmulator.SetBrowserEmulationVersion()
        End If
        ' once is not enough 
        WebBrowserEmulator.SetBrowserEmulationVersion()
        AddHandler WebBrowser1.GotFocus, AddressOf Me.WebBrowser1_GotFocus
        'better avoid script errors 
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        'avoid (and inline) Drop handler 
        Me.WebBrowser1.AllowWebBrowserDrop = False
        'no context menu - no save option 
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        'shortcuts .. hm .. 
        Me.WebBrowser1.WebBrowserShortcutsEnabled = True


        'Lesen der Parameterdefinitionen
        captureForm = Me
        _parameters = XmlObject(Of clsParameter).LoadAll()
        _scanners = XmlObject(Of clsScanner).LoadAll()
        ' Inactive scanners are dropped before the loop, so only active ones open ports or
        ' listeners.
        _scanners.RemoveAll(Function(scanner) scanner.Active = False)

        Dim containsSOAP As Boolean = False
        Dim ContainsRS232 As Boolean = False
        Dim containsGeneric As Boolean = False
        Dim containsPanda As Boolean = False
        Dim containsZebra As Boolean = False

        TextBoxTime.Text = Settings.MaxDelay
        CheckBoxAutoFocus.Checked = Settings.AutoFocus
        'If no scanners defined show textbox to test
        TextBoxInput.Visible = False
        ' With no scanners defined the input box is shown for testing. Later code may still close
        ' the form when none is active.
        If _scanners.Count = 0 Then
            TextBoxInput.Visible = True
        End If
        ' Each scanner type is set up in its own Try, so one failing device shows "Problem with
        ' scanner" and the loop goes on with the next.
        For lLoop As Integer = 0 To _scanners.Count - 1
            Try
                Select Case _scanners(lLoop).ScannerType
                    Case clsScanner.ScannerTypes.RS232
                        ContainsRS232 = True
                        Dim rs232scanner As clsScanner.RS232Settings = _scanners(lLoop).RS232Setting
                        Try
                            ' The port is opened with the stored COM settings before the handler
                            ' is attached. If Open throws, the scanner is marked inactive and
                            ' removed after the loop.
                            Dim currentPort As New SerialPort(rs232scanner.COMPort, rs232scanner.BaudRate, rs232scanner.Parity, rs232scanner.DataBits, rs232scanner.StopBits)
                            currentPort.DtrEnable = rs232scanner.DtrEnabled
                            currentPort.RtsEnable = rs232scanner.RtsEnabled
                            currentPort.Handshake = rs232scanner.HandShake

                            currentPort.Open()
                            AddHandler currentPort.DataReceived, AddressOf Me.port_DataReceived
                            Me.ports.Add(currentPort)
                            ' Key is the port object just added, so port_DataReceived can map its
                            ' sender back to this scanner.
                            indiciesConnection.Add(Me.ports.Item(Me.ports.Count - 1), _scanners(lLoop))
                        Catch exRs232 As Exception
                            MsgBox("An error occurred while creating RS232 connection. (" & _scanners(lLoop).ScannerName & ")")
                            _scanners(lLoop).Active = False
                        End Try
                        rs232scanner = Nothing

                    Case clsScanner.ScannerTypes.SOAP
                        containsSOAP = True
                    Case clsScanner.ScannerTypes.Generic
                        containsGeneric = True
                    Case clsScanner.ScannerTypes.BLE
                        Try
                            ' A device without BLE support throws here or in StartWatcher; the
                            ' message is shown and the scanner stays in the list.
                            Me.BLEReceiver = New clsBleReceiver()
                            If Not IsNothing(BLEReceiver) Then
                                blePointEventList = New List(Of BlePointEventTimeStamp)
                                Dim blescanner As clsScanner.BLESettings = _scanners(lLoop).BLESetting
                                BLEReceiver.companyID = blescanner.CompanyID
                                BLEReceiver.minRssi = blescanner.MinRssi
                                BLEReceiver.clearTime = blescanner.ClearTime
                                ' Beacon definitions loaded from XML form the receiver's white
                                ' list.
                                BLEReceiver.beaconsWhiteList = XmlObject(Of clsBeacon).LoadAll()
                                StartWatcher()
                                blescanner = Nothing
                            End If
                        Catch ex As Exception
                            MsgBox("This device does not support BLE.")
                        End Try
                    Case clsScanner.ScannerTypes.scanTXM
                        ' containsPanda takes the result of the latest Panda or scanTXM scanner,
                        ' and a scanner whose listener did not start is marked inactive and
                        ' removed below.
                        containsPanda = PandaWebserviceSetup(lLoop)
                        _scanners(lLoop).Active = containsPanda
                    Case clsScanner.ScannerTypes.Panda
                        containsPanda = PandaWebserviceSetup(lLoop)
                        _scanners(lLoop).Active = containsPanda
                    Case clsScanner.ScannerTypes.Zebra
                        containsZebra = True
                        _scanners(lLoop).Active = containsZebra 'Wird aber noch unten abgefragt und entsprechend loescht
                        ' All Zebra scanners share one device object; each call overwrites its
                        ' sequences and handler target with this scanner's settings.
                        SetZebraScannerSettings(_scanners(lLoop))
                End Select

            Catch ex As Exception
                MsgBox("Problem with scanner " & _scanners(lLoop).ScannerName)
            End Try
        Next

        ' Second filter: removes scanners whose setup above set Active to False.
        _scanners.RemoveAll(Function(o) o.Active = False)
        If _scanners.Count = 0 Then
            MsgBox("No Scanner/Device is active. You  can define and activate e.g. GENERIC device")
            ' Close is called from inside Load. The code after this line still runs on the already
            ' closing form.
            Me.Close()
        End If

        Try
            If Not containsSOAP Then
                Me.LabelSoapServerStatus.Visible = False
                Me.LabelSoapServerText.Visible = False
                Me.ButtonStartSoapServer.Visible = False
                Me.ButtonStopSoapServer.Visible = False
                Me.LabelActiveScannerText.Visible = False
                Me.LabelPendingScansStatus.Visible = False
                Me.LabelPendingScansText.Visible = False
            End If
            If Not ContainsRS232 Then
                Me.CheckBoxPipeToKeyboard.Visible = False
            End If
            If Not containsGeneric Then
                Me.CheckBoxAutoFocus.Visible = False
                Me.CheckBoxAutoFocus.Checked = False
            Else
                TextBoxInput.Visible = True
            End If
            Me.DataGridView1.DataSource = _scanners
            Me.DataGridView1.Columns.Item("Comment").Visible = False

            Try
                ' The struct carries references, so the worker sees later additions to
                ' _pendingScans and _results.
                Dim bgwParam = New BGWStruct With {.scans = _pendingScans, .scanners = Me._scanners, .results = Me._results}
                With Me.BackgroundWorker1
                    .WorkerSupportsCancellation = True
                    ' Timer2 may have started it already while a message above was shown.
                    If Not .IsBusy Then .RunWorkerAsync(bgwParam)
                End With

                With BackgroundWorkerWindowChanged
                    .WorkerSupportsCancellation = True
                    ' The SAP GUI watcher is started only if some scanner uses a PowerShell script
                    ' in a trigger, barcode, transaction or message handling. Without it
                    ' SapInfoList stays Nothing.
                    For Each scanner As clsScanner In _scanners
                        If scanner.Activities.Any(Function(activity) activity.Triggers.Any(Function(trigger) trigger.PowershellScripts.Any())) Or _
                            scanner.Activities.Any(Function(activity) activity.Barcodes.Any(Function(barcode) barcode.PowershellScripts.Any())) Or _
                            scanner.Activities.Any(Function(activity) activity.Transactions.Any(Function(transaction) transaction.PowerShellScript IsNot Nothing)) Or _
                            scanner.Activities.Any(Function(activity) activity.Transactions.Any(Function(transaction) transaction.MessageHandlingList.Any(Function(x) Not String.IsNullOrEmpty(x.PowerShellFile)))) Then
                            .RunWorkerAsync()
                            Exit For
                        End If
                    Next
                End With
            Catch exBackgroundWorker As Exception
                MsgBox("Problem (1): " + exBackgroundWorker.Message)
                Log(exBackgroundWorker, "")
            End Try

            ' The browser panel is shown as soon as one scanner has a transaction with a web
            ' script. Scanners before that one run the Else branch, which collapses the panel and
            ' resizes the window.
            For Each scanner As clsScanner In _scanners
                If scanner.Activities.Any(Function(activity) activity.Transactions.Any(Function(transaction) transaction.WebScript IsNot Nothing)) Then
                    Me.SplitContainer1.Panel2Collapsed = False
                    SplitContainer2.FixedPanel = FixedPanel.Panel1
                    Exit For
                Else
                    Me.SplitContainer1.Panel2Collapsed = True
                    Me.Size = New System.Drawing.Size(425, 900)
                    ' Small capture mode shrinks the window to a fixed 420x138 input strip with no
                    ' log or delay box, and locks its size.
                    If (Settings.SmallCaptureMode = True) Then
                        Me.SplitContainer2.Panel2Collapsed = True
                        Me.Size = New System.Drawing.Size(420, 138)
                        Me.TextBoxTime.Visible = False
                        Me.Label2.Visible = False
                        Me.ListBoxMessages.Visible = False
                        Me.MaximizeBox = False
                        Me.MinimizeBox = False
                        Me.MinimumSize = Me.Size
                        Me.MaximumSize = Me.Size
                        Me.FormBorderStyle = FormBorderStyle.FixedSingle
                    End If
                    SplitContainer2.FixedPanel = FixedPanel.Panel1
                End If

            Next

            Me.TextBoxTime.Text = Settings.MaxDelay.ToString
            ' Timer1 polls the SOAP server state, queued exception texts and saved SOAP scans.
            Me.Timer1.Enabled = True
            Me.TextBoxInput.Select()

        Catch ex As Exception
            MsgBox("Problem (2): " + ex.Message)
            Log(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the web server settings from the Panda settings of scanner scannerI and stores that
    ''' scanner for the socket handlers. It then starts the TCP listener. Returns False when the
    ''' port is empty or not numeric, or when the listener does not start.
    ''' </summary>
    Private Function PandaWebserviceSetup(scannerI As Object) As Boolean
        WebServer = New clsWebServer
        _pandaScanner = New clsScanner
        Dim pandaScanner As clsScanner.PandaSettings = _scanners(scannerI).PandaSetting

        WebServer.Port = pandaScanner.Port
        WebServer.UseEndOfTransmission = pandaScanner.UseEndOfTransmission
        WebServer.SendParameters = pandaScanner.SendParameters

        ' Replaces the empty scanner created above; the handlers use this stored reference.
        _pandaScanner = _scanners(scannerI)
        pandaScanner = Nothing

        ' The port must be non-empty and numeric before it is converted to the Integer parameter
        ' of InitSocketScanner.
        If (Not String.IsNullOrEmpty(WebServer.Port) And IsNumeric(WebServer.Port)) Then
            Return InitSocketScanner(WebServer.Port, WebServer.UseEndOfTransmission)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Enter processes the generic input and F11 closes the window back to the menu. These keys
    ''' arrive here only when the form previews them.
    ''' </summary>
    Private Sub FormInput_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessInput()
        End If
        If e.KeyCode = Keys.F11 Then
            Me._backtoMenu = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Manual processing is allowed only when a Generic scanner exists, because queued scans are
    ''' handled by scanners whose type matches the scan.
    ''' </summary>
    Private Sub ButtonProcess_Click(sender As Object, e As EventArgs) Handles ButtonProcess.Click
        If Not IsNothing(_scanners) Then
            If _scanners.Any(Function(b) b.ScannerType = clsScanner.ScannerTypes.Generic) Then
                ProcessInput()
                Return
            End If
        End If
        MsgBox("Entry ignored, define GENERIC scanner")
    End Sub

    Private Sub TextBoxInput_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBoxInput.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessInput()

        End If
        If e.KeyCode = Keys.F11 Then
            Me._backtoMenu = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Separates scans from typing. If more milliseconds than TextBoxTime passed since the previous
    ''' change, only the newest character is kept as the start of a new input. Example with a delay
    ''' of 50: "AB" typed with 200 ms between keys leaves just "B", while a scanner burst within 50
    ''' ms keeps the whole code.
    ''' </summary>
    Private Sub TextBoxInput_TextChanged(sender As Object, e As EventArgs) Handles TextBoxInput.TextChanged
        If CInt(DateAndTime.Now.Subtract(oldTimeStamp).TotalMilliseconds) > CInt(TextBoxTime.Text) Then
            If TextBoxInput.Text.Length > 0 Then
                Dim currentChar As String = TextBoxInput.Text.Substring(TextBoxInput.Text.Length - 1, 1)
                TextBoxInput.Text = currentChar
                ' Puts the caret after the single kept character so the following characters
                ' append to it.
                TextBoxInput.SelectionStart = 1
            Else
                TextBoxInput.Text = ""
            End If
        End If
        oldTimeStamp = DateAndTime.Now
    End Sub

    ''' <summary>
    ''' The history is reset only if the watcher has already created it, so it stays Nothing when no
    ''' watcher runs.
    ''' </summary>
    Private Sub ButtonClean_Click(sender As Object, e As EventArgs) Handles ButtonClean.Click
        If Not IsNothing(SapInfoList) Then
            SapInfoList = New List(Of SapInfos)
        End If
        ListBoxMessages.Items.Clear()
        TextBoxInput.Clear()
    End Sub

    ''' <summary>
    ''' Delegate type with DisplayRejectedForm's signature, so a caller can pass the method to
    ''' Invoke.
    ''' </summary>
    Public Delegate Function DisplayRejectedForm_delegate(scannerController As ScanTX.Zebra.clsZebraScanner, serialnumber As String) As DialogResult
    ''' <summary>
    ''' Shows the rejection dialog modally for the given device and serial number. While the dialog
    ''' is open, a further call returns None at once instead of opening a second one.
    ''' </summary>
    Public Function DisplayRejectedForm(scannerController As ScanTX.Zebra.clsZebraScanner, serialnumber As String) As DialogResult
        If _formRejected.Visible Then
            Return System.Windows.Forms.DialogResult.None
        Else
            _formRejected.ScannerController = scannerController
            _formRejected.Serialnumber = serialnumber
            Return _formRejected.ShowDialog
        End If
    End Function

    Private Delegate Sub DisplayMessage_delegate(message As String)
    Private Sub DisplayMessage(message As String)
        MsgBox(message)
    End Sub

    ''' <summary>
    ''' Keeping the form on top goes together with Timer1 re-activating the window while auto focus
    ''' is checked.
    ''' </summary>
    Private Sub CheckBoxAutoFocus_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAutoFocus.CheckedChanged
        If Me.CheckBoxAutoFocus.Checked Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
    End Sub

    Private Sub ButtonStartSoapServer_Click(sender As Object, e As EventArgs) Handles ButtonStartSoapServer.Click
        RunSoapServer()
    End Sub

    Private Sub ButtonStopSoapServer_Click(sender As Object, e As EventArgs) Handles ButtonStopSoapServer.Click
        StopSoapServer()
    End Sub

    ''' <summary>
    ''' Runs on the SOAP host's thread; the reports go to the list through Timer2 like keyboard scans.
    ''' </summary>
    Public Function ProcessSOAPScan(pScan As String) As ExecuteReport
        ' Without a licence each SOAP call counts. From the 101st call on, every call gets the
        ' limit report, which is also queued for display.
        If Not Lizenz.Licensed Then
            _soapCounter += 1
            If (_soapCounter > maxCallsTest) Then
                Dim limit As New ExecuteReport(False, ExecuteReport.ExecuteErrorType.Other, ExecuteReport.ErrorType2.ErrorM, "Test Licence: limit reached.")
                SyncLock _results
                    _results.Add(New GlobalModule.ScanResult With {.TimeStamp = Now, .Message = limit})
                End SyncLock
                Return limit
            End If
        End If
        ' Only the first SOAP scanner processes the scan, and the method returns at once, so a
        ' second SOAP scanner never sees SOAP input.
        For iScanner As Integer = 0 To _scanners.Count - 1
            If _scanners(iScanner).ScannerType = clsScanner.ScannerTypes.SOAP Then
                ' Invoke blocks this thread until the UI thread has added the line.
                Me.Invoke(Sub() Me.ListBoxMessages.Items.Add("Received input (SOAP): " + pScan))
                Dim scan As New Scan With {.mx = pScan, .ScannerType = clsScanner.ScannerTypes.SOAP, .TimeStamp = Now}
                ' A Nothing result is turned into an empty list, so the caller then gets Nothing
                ' from FirstOrDefault.
                Dim reports = If(_scanners(iScanner).ProcessCompeleteScan(pScan, SapInfoList), New List(Of ExecuteReport))
                SyncLock _results
                    reports.ForEach(Sub(report) _results.Add(New GlobalModule.ScanResult With {.Scan = scan, .TimeStamp = Now, .Message = report}))
                End SyncLock
                Return reports.FirstOrDefault()
            End If
        Next
        ' Reached only when no SOAP scanner is configured.
        Return Nothing
    End Function

    ''' <summary>
    ''' The timer is off while the tick runs, so a MsgBox shown below, which pumps messages, cannot
    ''' start a second tick at the same time.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Me.Timer1.Enabled = False
        If GlobalModule.IsSoapServerRunning Then
            Me.LabelSoapServerStatus.Text = "Running"
            Me.LabelSoapServerStatus.ForeColor = Color.ForestGreen
            Me.ButtonStartSoapServer.Visible = False
            Me.ButtonStopSoapServer.Visible = True
        Else
            Me.LabelSoapServerStatus.Text = "Stopped"
            Me.LabelSoapServerStatus.ForeColor = Color.DarkRed
            Me.ButtonStartSoapServer.Visible = True
            Me.ButtonStopSoapServer.Visible = False
        End If
        ' Moves exception texts from other threads into the list, oldest first, under the lock
        ' their producers are assumed to hold.
        SyncLock CaptureFormExceptionStrings
            Do While CaptureFormExceptionStrings.Count > 0
                Me.ListBoxMessages.Items.Add(CaptureFormExceptionStrings.Item(0))
                Me.ListBoxMessages.SelectedIndex = Me.ListBoxMessages.Items.Count - 1
                CaptureFormExceptionStrings.RemoveAt(0)
            Loop
        End SyncLock

        Dim savedScans As List(Of Scan) = GlobalModule.GetSavedScans()
        ' Every fetched SOAP scan counts toward the test limit, even with a licence, though the
        ' counter is checked only without one.
        _soapCounter += savedScans.Count
        ' Once the limit is passed, the fetched scans are neither queued nor listed; GetSavedScans
        ' has already taken them, so they are lost.
        If savedScans.Count > 0 AndAlso Not Lizenz.Licensed And (_soapCounter > maxCallsTest) Then
            MsgBox("Test Licence: limit reached.")
        Else
            SyncLock Me._pendingScans
                Me._pendingScans.AddRange(savedScans)
            End SyncLock

            For i As Integer = 0 To savedScans.Count - 1
                Me.ListBoxMessages.Items.Add("SOAP Scan: " + savedScans.Item(i).mx + " from " + savedScans.Item(i).Sender)
                Me.ListBoxMessages.SelectedIndex = Me.ListBoxMessages.Items.Count - 1
            Next
        End If
        ' With auto focus on, the window takes focus on every tick so that keyboard-wedge scanners
        ' type into TextBoxInput.
        If CheckBoxAutoFocus.Checked Then
            Me.Activate()
            Me.TextBoxInput.Select()
        End If
        Me.Timer1.Enabled = True
    End Sub
#End Region

#Region "Generic Scanner"
    ''' <summary>
    ''' Called on Enter. If the Enter came within the delay of the last character, the box text is
    ''' queued as a Generic scan for BackgroundWorker1. Otherwise the text is logged as rejected.
    ''' Without a licence input stops after 100 scans.
    ''' </summary>
    Private Sub ProcessInput()
        If Not Lizenz.Licensed Then
            _genericCounter += 1
            If (_genericCounter > maxCallsTest) Then
                MsgBox("Test Licence: limit reached.")
                Return
            End If
        End If

        Dim CurrentTimeStamp As DateTime = DateAndTime.Now
        ' Example: delay 50, last character 30 ms before Enter, so the text is queued; a gap of 80
        ' ms discards it. CInt throws if the delay box is not numeric.
        If CInt(CurrentTimeStamp.Subtract(oldTimeStamp).TotalMilliseconds) <= CInt(TextBoxTime.Text) Then
            Me.ListBoxMessages.Items.Add("Received input: " + TextBoxInput.Text)
            Me.ListBoxMessages.SelectedIndex = Me.ListBoxMessages.Items.Count - 1
            Dim scan As New Scan With {.mx = TextBoxInput.Text, .ScannerType = clsScanner.ScannerTypes.Generic, .Sender = "Generic", .TimeStamp = DateAndTime.Now}
            SyncLock Me._pendingScans
                Me._pendingScans.Add(scan)
            End SyncLock
            TextBoxInput.Text = ""
        Else
            Me.ListBoxMessages.Items.Add("Timedifference too large: " + TextBoxInput.Text)
            Me.ListBoxMessages.SelectedIndex = Me.ListBoxMessages.Items.Count - 1
            TextBoxInput.Text = ""
        End If
        oldTimeStamp = DateAndTime.Now
    End Sub
#End Region

#Region "BackgroundWorker1"
    ''' <summary>
    ''' Polls the pending queue every 50 ms. The head scan is handled by each scanner whose type
    ''' equals the scan's type, every report becomes a ScanResult, and then the head is removed.
    ''' Runs until cancellation is requested.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim bgwParam As BGWStruct = CType(e.Argument, BGWStruct)
        Dim scanners As List(Of clsScanner) = bgwParam.scanners
        Dim scans As List(Of Scan) = bgwParam.scans
        Do
            Threading.Thread.Sleep(50)
            If Me.BackgroundWorker1.CancellationPending Then
                ' Cancellation ends the loop at once only when the queue is empty. Otherwise the
                ' user is asked on the UI thread whether to drop the pending scans, and answering
                ' No keeps processing.
                If scans.Count <= 0 Then
                    Exit Do
                End If
                If CBool(Me.Invoke(Function()
                                       If MsgBox("Pending scans will be lost. Continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                           Return True
                                       Else
                                           Return False
                                       End If
                                   End Function)) Then
                    Exit Do
                End If
            End If
            If scans.Count > 0 Then
                Try
                    For i As Integer = 0 To scanners.Count - 1
                        If scanners(i).ScannerType = scans(0).ScannerType Then
                            ' SapInfoList is read when the scan is handled, so the scan sees the
                            ' SAP history as it is at that moment, or Nothing if no watcher runs.
                            Dim reports As List(Of ExecuteReport) = scanners(i).ProcessCompeleteScan(scans(0).mx, SapInfoList)
                            For Each report As ExecuteReport In reports
                                Dim result As GlobalModule.ScanResult
                                ' Passing the time through ToString drops the fractional seconds,
                                ' so results are stamped to whole seconds.
                                result.TimeStamp = CDate(DateAndTime.Now.ToString)
                                result.Scan = scans(0)
                                result.Message = report
                                SyncLock bgwParam.results
                                    bgwParam.results.Add(result)
                                End SyncLock
                            Next
                        End If
                    Next
                Catch ex As Exception
                    ' An exception in one scanner skips the remaining scanners for this scan, but
                    ' the scan is still removed below, so a failing scan cannot block the queue.
                    GlobalModule.MLog(ex, "BackgroundWorker1_DoWork")
                End Try
                SyncLock scans
                    scans.RemoveAt(0)
                End SyncLock
                ' Invoke waits for the UI thread to update the count of waiting scans.
                Me.Invoke(Sub() Me.LabelPendingScansStatus.Text = scans.Count.ToString)
            End If
        Loop
    End Sub
#End Region

#Region "BackgroundWorkerWindowChanged"
    ''' <summary>
    ''' Watches SAP GUI through its scripting COM object every _periodSAPGUIread ms. It records each
    ''' new screen state in SapInfoList and runs the PowerShell scripts of triggers that match the
    ''' screen, program and message type. Any COM failure, for example SAP GUI not running, is
    ''' swallowed and retried on the next poll.
    ''' </summary>
    Private Sub BackgroundWorkerWindowChange_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorkerWindowChanged.DoWork
        Dim rptObject As Object = Nothing
        SapInfoList = New List(Of SapInfos)
        SapInfoList.Clear()

        ' The first parameter whose Field contains "FIX:" marks a screen on which the history
        ' restarts.
        Dim ParameterFix As clsParameter = _parameters.Find(Function(x) x.Field.Contains("FIX:"))

        Do
            Threading.Thread.Sleep(_periodSAPGUIread)
            Try
                Dim SapGuiAuto As Object
                Dim sapApplication As SAPFEWSELib.GuiApplication
                Dim connection As Object
                Dim session As Object

                ' GetObject finds the running SAP GUI instance; it throws when none is running,
                ' and the Catch below ignores that.
                SapGuiAuto = GetObject("SAPGUI")
                sapApplication = SapGuiAuto.GetScriptingEngine
                For Each connection In sapApplication.Children
                    For Each session In connection.Children
                        Dim SapInfo As New SapInfos
                        SapInfo.ScreenNumber = session.Info.ScreenNumber
                        SapInfo.Program = session.Info.Program
                        SapInfo.MessageType = Trim(session.findById("wnd[0]/sbar").MessageType)
                        SapInfo.ParameterList = New List(Of clsParameter)
                        SapInfo.TimeStamp = DateTime.Now
                        'clear previous sapinfolist buffer
                        If Not IsNothing(ParameterFix) Then
                            ' Reaching the FIX screen drops all earlier history, so parameters
                            ' from before it are no longer given to scripts.
                            If SapInfo.ScreenNumber = ParameterFix.ParameterDynpro And SapInfo.Program = ParameterFix.ParameterProgram Then
                                SapInfoList = New List(Of SapInfos)
                            End If
                        End If
                        ' rptObject holds the last state handled, so an unchanged screen is
                        ' skipped. Exit For leaves the session loop of this connection without
                        ' collecting parameters or running triggers again.
                        If IsNothing(rptObject) Then
                            rptObject = SapInfo
                        Else
                            If Not rptObject.ScreenNumber = SapInfo.ScreenNumber Or Not rptObject.Program = SapInfo.Program Or Not rptObject.MessageType = SapInfo.MessageType Then
                                rptObject = SapInfo
                            Else
                                Exit For
                            End If
                        End If

                        'Daten zum Screen einsammeln
                        For Each param As clsParameter In _parameters
                            ' Parameters of the current screen are read from their GUI field.
                            ' Memory parameters are kept in every entry with their current value.
                            ' The same parameter objects are shared, so reading a field updates
                            ' the value seen through _parameters.
                            If param.ParameterDynpro = SapInfo.ScreenNumber And param.ParameterProgram = SapInfo.Program Then
                                param.ParameterValue = Trim(session.findById(param.Field).Text)
                                SapInfo.ParameterList.Add(param)
                            ElseIf param.ParameterType = clsParameter.ParameterTypes.Memory Then
                                SapInfo.ParameterList.Add(param)
                            End If
                        Next
                        Dim booAddSapInfo = False
                        ' An entry with the same message type, program and screen is replaced by
                        ' the new reading; otherwise the reading is appended. Example: history A,B
                        ' with a new reading of B becomes A,B' and not A,B,B'.
                        For i As Integer = 0 To SapInfoList.Count - 1
                            If SapInfoList(i).MessageType = SapInfo.MessageType And (SapInfoList(i).Program = SapInfo.Program And SapInfoList(i).ScreenNumber = SapInfo.ScreenNumber) Then
                                ' The history is never changed in place but replaced by a new
                                ' list, so a scan reading it on another thread is not disturbed.
                                Dim history As New List(Of SapInfos)(SapInfoList)
                                history(i) = SapInfo
                                SapInfoList = history

                                booAddSapInfo = True
                            End If
                        Next
                        If Not booAddSapInfo Then
                            SapInfoList = New List(Of SapInfos)(SapInfoList) From {SapInfo}
                        End If

                        For Each Scanner In Me._scanners
                            For Each objActivity In Scanner.Activities
                                For Each lTrigger In objActivity.Triggers

                                    Dim lMVT As String
                                    ' The first letter of the trigger type is compared with the
                                    ' SAP status-bar message type; a type starting with "B" is
                                    ' matched against an empty message type.
                                    lMVT = lTrigger.TriggerType.ToString
                                    lMVT = lMVT.Substring(0, 1)
                                    If lMVT = "B" Then lMVT = ""

                                    If lTrigger.TriggerDynpro = SapInfo.ScreenNumber AndAlso lTrigger.TriggerProgram = SapInfo.Program AndAlso lMVT = SapInfo.MessageType Then
                                        'Diese Variablen im Skript setzen

                                        For Each lScript In lTrigger.PowershellScripts
                                            ' Script arguments: first the trigger's parameters
                                            ' found in the newest history entry, then the values
                                            ' of parameters belonging to other screens, taken from
                                            ' matching history entries.
                                            Dim args As Hashtable = New Hashtable
                                            If Not IsNothing(SapInfoList) Then
                                                If Not IsNothing(SapInfoList.LastOrDefault.ParameterList) Then
                                                    If Not IsNothing(SapInfoList.LastOrDefault.ParameterList) Then
                                                        For Each lParam In SapInfoList.LastOrDefault.ParameterList
                                                            For Each lParameter In lTrigger.Parameters
                                                                ' Hashtable.Add throws on a name already present;
                                                                ' such an exception is caught by the outer Try and
                                                                ' ends this poll.
                                                                If lParameter.ParameterName = lParam.ParameterName Then args.Add(lParameter.ParameterName, lParam.ParameterValue)
                                                            Next
                                                        Next
                                                    End If
                                                    ' Parameters defined for screens other than the
                                                    ' trigger's own; their values come from earlier
                                                    ' entries in the history.
                                                    Dim lParameters = _parameters.FindAll(Function(x) x.ParameterDynpro <> lTrigger.TriggerDynpro Or x.ParameterProgram <> lTrigger.TriggerProgram)
                                                    If Not IsNothing(lParameters) Then
                                                        ' A screen seen twice in the history sets the value again
                                                        ' instead of adding it twice.
                                                        For Each lSapInfo In SapInfoList
                                                            For Each lParameter In lParameters
                                                                If lParameter.ParameterDynpro = lSapInfo.ScreenNumber AndAlso lParameter.ParameterProgram = lSapInfo.Program Then
                                                                    For Each lParameter1 In lSapInfo.ParameterList
                                                                        If lParameter1.ParameterName = lParameter.ParameterName Then
                                                                            args(lParameter.ParameterName) = lParameter1.ParameterValue
                                                                            Exit For
                                                                        End If
                                                                    Next
                                                                End If
                                                            Next
                                                        Next

                                                    End If
                                                End If
                                            End If
                                            If Not String.IsNullOrEmpty(lScript.PathToOutputFile) Then args.Add("PathToOutputFile", lScript.PathToOutputFile)
                                            ' The script is run with the collected arguments. The
                                            ' Exit For after it means only the first script of a
                                            ' matching trigger runs.
                                            lScript.ExecuteScript(lScript.PathToPowerShellScript, args, Nothing)
                                            Exit For
                                        Next
                                    End If
                                Next
                            Next
                        Next

                    Next session
                Next connection
                ' If SAP GUI produced no entry, a placeholder holding just the Memory parameters
                ' is stored, so scans still get their Memory values.
                If SapInfoList.Count = 0 Then
                    Dim SapInfo As New SapInfos
                    SapInfo.ParameterList = New List(Of clsParameter)
                    For Each item1 As clsParameter In _parameters
                        If item1.ParameterType = clsParameter.ParameterTypes.Memory Then
                            SapInfo.ParameterList.Add(item1)
                        End If

                    Next
                    SapInfoList = New List(Of SapInfos)(SapInfoList) From {SapInfo}
                End If
            Catch ex As Exception
            End Try
        Loop Until Me.BackgroundWorkerWindowChanged.CancellationPending
    End Sub

    ''' <summary>
    ''' Resolves a value template against a scan. The date and time tokens give the current time,
    ''' and %VALUE% or %SCAN:VALUE% return the scan itself. %REGEX%pattern gives the first match,
    ''' limited to the offset and length window when it fits the scan. %REGEX:n%pattern gives match
    ''' number n, counted from zero. Any error returns "********".
    ''' </summary>
    Private Function KANN_RAUS_InsertDynamicValue(pSourceValue As String, pValueToChange As String, Optional pOffset As Integer = 0, Optional pLength As Integer = 0) As String
        'Some internal changeable valued
        'receiving scan value should be able to process following
        ' TIME            ... current time
        ' DATE or SDATE
        ' SCAN
        ' REGEX:
        ' REGEX

        Try
            'replace static values like current time or activity variables
            If pValueToChange = "%VALUE%" Then     ' To ensure backward compatibility
                Return pSourceValue
            ElseIf pValueToChange = "%SCAN:VALUE%" Then     ' To ensure backward compatibility
                Return pSourceValue
            ElseIf pValueToChange = "%TIME%" Then     ' Replace with current time
                Return DateTime.Now.ToString("HH:mm:ss")
            ElseIf pValueToChange = "%DATE%" Then     ' Replace with current date
                Return DateTime.Now.ToString("dd.MM.yyyy")
            ElseIf pValueToChange = "%SDATE%" Then     ' Replace with current date
                'must lead to well-formated YYYYMMDD
                Return DateTime.Now.ToString("yyyyMMdd")
            Else
                ' Templates shorter than seven characters cannot hold a regex prefix and are
                ' returned as literal text.
                If pValueToChange.Length < 7 Then
                    Return pValueToChange
                End If

                If pValueToChange.Substring(0, 7) = "%REGEX%" Then
                    Dim rx As String = pValueToChange.Substring(7, pValueToChange.Length - 7)
                    ' The window is used only when the length is positive, the offset is not
                    ' negative and offset plus length fits in the scan; otherwise the whole scan
                    ' is searched.
                    If pLength <= 0 Or pOffset < 0 Or pSourceValue.Length < pOffset + pLength Then
                        Dim firstMatch = Regex.Match(pSourceValue, rx)
                        Return firstMatch.Value
                    Else
                        Dim myRegex As New Regex(rx)
                        Dim rangeMatch As Match = myRegex.Match(pSourceValue, pOffset, pLength)
                        Return rangeMatch.Value
                    End If
                ElseIf pValueToChange.Substring(0, 7) = "%REGEX:" Then
                    Dim intLocInSource As Integer
                    ' Example: "%REGEX:1%\d+" on "a12b34" gives the index 1 and the pattern "\d+";
                    ' the matches are "12" and "34", so "34" is returned.
                    Dim indLastDelim = pValueToChange.Substring(7, pValueToChange.Length - 7).IndexOf("%")
                    intLocInSource = CInt(pValueToChange.Substring(7, indLastDelim))
                    Dim rx As String = pValueToChange.Substring(8 + indLastDelim, pValueToChange.Length - (8 + indLastDelim))
                    Dim myMatches As MatchCollection
                    If pLength <= 0 Or pOffset < 0 Or pSourceValue.Length < pOffset + pLength Then
                        myMatches = Regex.Matches(pSourceValue, rx)
                    Else
                        ' Cutting the scan at offset plus length and starting the search at the
                        ' offset keeps all matches inside the window.
                        pSourceValue = pSourceValue.Remove(pOffset + pLength)
                        Dim myRegex As New Regex(rx)
                        myMatches = myRegex.Matches(pSourceValue, pOffset)
                    End If
                    ' An index beyond the match count throws, and the Catch turns that into the
                    ' masked result.
                    Return myMatches.Item(intLocInSource).Value
                End If
            End If
            'Finally, if nothing found, the put all into field
            Return pValueToChange
        Catch ex As Exception
            Return "********"
        End Try
    End Function

    ''' <summary>
    ''' Enter in the address box navigates to any non-blank text.
    ''' </summary>
    Private Sub TextBoxUrl_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxUrl.KeyDown
        If Not String.IsNullOrWhiteSpace(TextBoxUrl.Text) And e.KeyCode = Keys.Enter Then
            Navigate(TextBoxUrl.Text)
        End If
    End Sub

    ''' <summary>
    ''' Per-channel input counters for the test licence limit, each compared with maxCallsTest.
    ''' </summary>
    Private _soapCounter As Integer = 0
    Private _genericCounter As Integer = 0
    Private _zebraCounter As Integer = 0
    ''' <summary>
    ''' Settings of the Zebra scanner set up last; OnBarcodeScanned processes every Zebra scan with
    ''' its activities.
    ''' </summary>
    Private _zebraScanner As clsScanner
    ''' <summary>
    ''' Single device object shared by all Zebra scanners.
    ''' </summary>
    Private zebraScanner As ScanTX.Zebra.clsZebraScanner
    Private _rs232Counter As Integer = 0
    Private _bleCounter As Integer = 0
    Private _webServerCounter As Integer = 0

#End Region


#Region "Waiting till website is fully loaded"
    ''' <summary>
    ''' Progress values that do not fit the bar are ignored.
    ''' </summary>
    Private Sub WebBrowser1_ProgressChanged(sender As Object, e As WebBrowserProgressChangedEventArgs) Handles WebBrowser1.ProgressChanged
        Try
            ProgressBar1.Maximum = Convert.ToInt32(e.MaximumProgress)
            ProgressBar1.Value = Convert.ToInt32(e.CurrentProgress)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Runs the control elements of a web script in order against _document. Before each element it
    ''' waits for the page if the previous action may have started a navigation. The first failure,
    ''' or a Stop element, ends the script. Returns the failure reports; an empty list means every
    ''' element succeeded.
    ''' </summary>
    Private Function RunWebScript(pScanValue As String, pWebScript As clsWebScript) As List(Of ExecuteReport)
        Dim hasError As Boolean = False
        Dim timeLapse As Integer = 0
        ' True means the next element must wait for a completed page. It starts True, and
        ' Navigate-like actions set it again afterwards.
        Dim readyToExecute As Boolean = True
        Dim listOfExecuteReports As New List(Of ExecuteReport)
        For Each lControlElement In pWebScript.ControlElements
            If hasError Then Exit For
            Dim localHasError As Boolean = False
            If Not IsNothing(_document) Then
                ' Pages with iframes get 50 ms more per poll. With no document loaded yet,
                ' timeLapse keeps its previous value, starting at 0.
                If _document.getElementsByTagName("iframe").length > 0 Then
                    timeLapse = Convert.ToInt32(Convert.ToDecimal(pWebScript.TimeLapse)) + 50
                Else
                    timeLapse = Convert.ToInt32(Convert.ToDecimal(pWebScript.TimeLapse))
                End If
            End If
            ' A page not completed within the script timeout ends the run with one failure report.
            If Not WaitForComplete(timeLapse, pWebScript.Timeout, readyToExecute) Then
                listOfExecuteReports.Add(ExecuteReport.WebScriptFailureReport("Error: Page not completed within " & pWebScript.Timeout & " seconds.", Nothing))
                Exit For
            End If
            Try
                Select Case lControlElement.Action
                    Case clsControlElement.EnumAction.None
                        readyToExecute = False
                    Case clsControlElement.EnumAction.Set_
                        Dim stringValue As String = Nothing
                        ' Without a scan value the configured value is used as it is; with one,
                        ' the value is resolved as a template against the scan.
                        If Not String.IsNullOrWhiteSpace(pScanValue) Then
                            stringValue = InsertDynamicValue(pScanValue, lControlElement.Value, lControlElement.Offset, lControlElement.Length)
                        Else
                            stringValue = lControlElement.Value
                        End If
                        Dim listOfHtmlElements As List(Of IHTMLElement) = HtmlHelper.FindMatchingElements(_document, lControlElement)
                        ' Set needs exactly one matching element; none or several count as an
                        ' error that stops the script.
                        If listOfHtmlElements.Any Then
                            If listOfHtmlElements.Count = 1 Then
                                listOfHtmlElements.First.setAttribute("value", stringValue)
                            ElseIf listOfHtmlElements.Count > 1 Then
                                lControlElement.Result = "Error: Many matching html elements"
                                localHasError = True
                            End If
                        Else
                            lControlElement.Result = "Error: None matching html elements"
                            localHasError = True
                        End If
                        readyToExecute = False
                    Case clsControlElement.EnumAction.Set_Enter
                        Dim stringValue As String = Nothing
                        If Not String.IsNullOrWhiteSpace(pScanValue) Then
                            stringValue = InsertDynamicValue(pScanValue, lControlElement.Value, lControlElement.Offset, lControlElement.Length)
                        Else
                            stringValue = lControlElement.Value
                        End If
                        Dim listOfHtmlElements As List(Of IHTMLElement) = HtmlHelper.FindMatchingElements(_document, lControlElement)
                        If listOfHtmlElements.Any Then
                            If listOfHtmlElements.Count = 1 Then
                                Dim firstElement = listOfHtmlElements.First
                                firstElement.setAttribute("value", stringValue)
                                firstElement.click()
                                ' SendKeys goes to the focused window, so Invoke sends the Enter
                                ' from the UI thread after the click has focused the element.
                                Me.Invoke(Sub() System.Windows.Forms.SendKeys.Send("{ENTER}"))
                            ElseIf listOfHtmlElements.Count > 1 Then
                                lControlElement.Result = "Error: Many matching html elements"
                                localHasError = True
                            End If
                        Else
                            lControlElement.Result = "Error: None matching html elements"
                            localHasError = True
                        End If
                        readyToExecute = True
                    Case clsControlElement.EnumAction.Get_
                        Dim listOfHtmlElements As List(Of IHTMLElement) = HtmlHelper.FindMatchingElements(_document, lControlElement)
                        If listOfHtmlElements.Any Then
                            If listOfHtmlElements.Count = 1 Then
                                Dim currentHtmlElement = listOfHtmlElements.First
                                ' Takes the element's value, falls back to its inner text, and
                                ' stores the result back into the control element for later use.
                                Dim currentHtmlElementValue As String = HtmlHelper.GetElementValue(currentHtmlElement)
                                If String.IsNullOrEmpty(currentHtmlElementValue) Then
                                    currentHtmlElementValue = currentHtmlElement.innerText
                                End If
                                If Not String.IsNullOrEmpty(currentHtmlElementValue) Then
                                    lControlElement.Value = currentHtmlElementValue
                                Else
                                    lControlElement.Value = ""
                                End If
                            ElseIf listOfHtmlElements.Count > 1 Then
                                lControlElement.Result = "Error: Many matching html elements"
                                localHasError = True
                            End If
                        Else
                            lControlElement.Result = "Error: None matching html elements"
                            localHasError = True
                        End If
                        readyToExecute = False
                    Case clsControlElement.EnumAction.Click
                        Dim listOfHtmlElements As List(Of IHTMLElement) = HtmlHelper.FindMatchingElements(_document, lControlElement)
                        If listOfHtmlElements.Any Then
                            If listOfHtmlElements.Count = 1 Then
                                listOfHtmlElements.First.click()
                                ' Clicking a link waits for the new page with 50 ms more per poll.
                                If lControlElement.Tag = "A" Then WaitForComplete(timeLapse + 50, pWebScript.Timeout, True)
                            ElseIf listOfHtmlElements.Count > 1 Then
                                lControlElement.Result = "Error: Many matching html elements"
                                localHasError = True
                            End If
                        Else
                            lControlElement.Result = "Error: None matching html elements"
                            localHasError = True
                        End If
                        readyToExecute = True
                    Case clsControlElement.EnumAction.Enter
                        Dim listOfHtmlElements As List(Of IHTMLElement) = HtmlHelper.FindMatchingElements(_document, lControlElement)
                        If listOfHtmlElements.Any Then
                            If listOfHtmlElements.Count = 1 Then
                                listOfHtmlElements.First.click()
                                Me.Invoke(Sub() System.Windows.Forms.SendKeys.Send("{ENTER}"))
                            ElseIf listOfHtmlElements.Count > 1 Then
                                lControlElement.Result = "Error: Many matching html elements"
                                localHasError = True
                            End If
                        Else
                            lControlElement.Result = "Error: None matching html elements"
                            localHasError = True
                        End If
                        readyToExecute = True
                    Case clsControlElement.EnumAction.Check
                        Dim errorMessage As String = ""
                        Dim listOfHtmlElements As List(Of IHTMLElement) = HtmlHelper.FindMatchingElements(_document, lControlElement)
                        If listOfHtmlElements.Any Then
                            If listOfHtmlElements.Count = 1 Then
                                Dim firstElement = listOfHtmlElements.First
                                ' A message-bar error image is followed to the element with ID
                                ' messageText-txt to read the error text. Any non-blank text
                                ' produces a failure report and stops the script.
                                If Not IsNothing(firstElement.id) AndAlso firstElement.id = "messageText-img" AndAlso firstElement.className = "urMsgBarImgError" Then
                                    Dim controlElement As New clsControlElement With {.ID = "messageText-txt"}
                                    Dim listOfHtmlElements2 As List(Of IHTMLElement) = HtmlHelper.FindMatchingElements(_document, controlElement)
                                    If listOfHtmlElements2.Any Then
                                        If listOfHtmlElements.Count = 1 Then
                                            errorMessage = HtmlHelper.GetElementValue(listOfHtmlElements2.First)
                                        End If
                                    End If
                                Else
                                    errorMessage = HtmlHelper.GetElementValue(firstElement)
                                End If
                                If Not String.IsNullOrWhiteSpace(errorMessage) Then
                                    listOfExecuteReports.Add(New ExecuteReport(False, ExecuteReport.ExecuteErrorType.WebScriptExecuteFailure, ExecuteReport.ErrorType2.ErrorM, errorMessage, Nothing, "", "", "", "", ""))
                                    hasError = True
                                End If
                            ElseIf listOfHtmlElements.Count > 1 Then
                                lControlElement.Result = "Error: Many matching html elements"
                                localHasError = True
                            End If
                        End If
                        readyToExecute = False
                    Case clsControlElement.EnumAction.Submit
                        ' Submits every form of the document and then waits for the next page.
                        For Each element In _document.forms
                            CType(element, HTMLFormElement).submit()
                        Next
                        readyToExecute = True
                    Case clsControlElement.EnumAction.Go
                        If Not String.IsNullOrEmpty(lControlElement.Value) Then
                            Navigate(lControlElement.Value)
                        Else
                            lControlElement.Result = "Error: URL is empty."
                            localHasError = True
                        End If
                        readyToExecute = True
                    Case clsControlElement.EnumAction.Refresh
                        If Not String.IsNullOrEmpty(WebBrowser1.Url.ToString) Then
                            Navigate(WebBrowser1.Url.ToString)
                        Else
                            lControlElement.Result = "Error: URL is empty."
                            localHasError = True
                        End If
                        readyToExecute = True
                    Case clsControlElement.EnumAction.Pause
                        ' Pauses are limited to 12 seconds; a value of 30 is stored back as 12
                        ' before sleeping.
                        Dim maxSeconds As Integer = 12
                        If IsNumeric(lControlElement.Value) Then
                            If lControlElement.Value > maxSeconds Then
                                lControlElement.Value = maxSeconds
                            End If
                            Threading.Thread.Sleep(1000 * CInt(lControlElement.Value))
                        Else
                            lControlElement.Result = "Not a Number."
                            localHasError = True
                        End If
                        readyToExecute = False
                    Case clsControlElement.EnumAction.Stop_
                        ' Stop ends the loop without a report, so the caller sees success if
                        ' nothing failed before.
                        hasError = True
                        readyToExecute = False
                    Case Else
                        'Do nothing
                        readyToExecute = True
                End Select

                'Check if we come across errror.
                If localHasError Then
                    listOfExecuteReports.Add(New ExecuteReport(False, ExecuteReport.ExecuteErrorType.WebScriptExecuteFailure, ExecuteReport.ErrorType2.ErrorM, lControlElement.Result, Nothing, "", "", "", "", ""))
                    hasError = True
                End If
            Catch ex As Exception
                listOfExecuteReports.Add(New ExecuteReport(False, ExecuteReport.ExecuteErrorType.WebScriptExecuteFailure, ExecuteReport.ErrorType2.ErrorM, ex.Message, Nothing, "", "", "", "", ""))
                hasError = True
            End Try
        Next

        ' Cleared after every run, whether it succeeded, failed or was stopped.
        _isWebScriptRunning = False

        Return listOfExecuteReports
    End Function

    ''' <summary>
    ''' Returns False when the page has not completed within pTimeout seconds.
    ''' </summary>
    Private Function WaitForComplete(pElapsedTime As Integer, pTimeout As Integer, Optional pHasToWait As Boolean = True) As Boolean
        ' Returns True at once when no wait is needed. elapsedTime counts polls and not seconds,
        ' so even a completed page is polled at least pTimeout times. Example: timeout 10 and 100
        ' ms per poll wait about one second, and False comes only if the page is still incomplete
        ' after 10 wall-clock seconds. DoEvents lets DocumentCompleted run while the UI thread
        ' waits here.
        If pHasToWait Then
            Dim elapsedTime As Integer = 0
            Dim giveUp As DateTime = DateTime.Now.AddSeconds(pTimeout)
            Do While (_isDocumentCompleted = False) Or elapsedTime < pTimeout
                If Not _isDocumentCompleted AndAlso DateTime.Now > giveUp Then Return False
                System.Threading.Thread.Sleep(pElapsedTime)
                elapsedTime += 1
                Application.DoEvents()
            Loop
        End If
        Return True
    End Function

    ''' <summary>
    ''' New windows are blocked and the page stays in WebBrowser1; the flag makes the next
    ''' completion event be skipped.
    ''' </summary>
    Private Sub WebBrowser1_NewWindow(sender As Object, e As CancelEventArgs) Handles WebBrowser1.NewWindow
        e.Cancel = True
        _isNewWindow = True
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' The code inside this handler gets called twice,
        ' we are interested in the second one when the document navigation is complete
        If _isNewWindow = True Then
            _isNewWindow = False
            Exit Sub
        End If
        ' Frames raise their own DocumentCompleted. Only the event for the top-level URL in the
        ' Complete state stores the DOM and sets the flag.
        If WebBrowser1.ReadyState = WebBrowserReadyState.Complete Then
            If e.Url.ToString() = WebBrowser1.Url.ToString() Then

                _document = DirectCast(WebBrowser1.Document.DomDocument, mshtml.HTMLDocument)
                ' Runs the browser's Copy command on the finished page.
                WebBrowser1.Document.ExecCommand("Copy", False, Nothing)
                _isDocumentCompleted = True
            End If
        Else
            ' Any event before the Complete state marks the page as loading again.
            _isDocumentCompleted = False
        End If
    End Sub

    ''' <summary>
    ''' Moves focus on to the page's active element when the browser control itself receives focus.
    ''' </summary>
    Private Sub WebBrowser1_GotFocus(sender As Object, e As EventArgs)
        If Not IsNothing(WebBrowser1.Document) Then
            If Me.ActiveControl.Name = WebBrowser1.Name Then
                If Not IsNothing(WebBrowser1.Document.ActiveElement) Then
                    'without this focus problems with ie/framed stuff 
                    WebBrowser1.Document.ActiveElement.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Navigates every frame whose current URL differs from its SRC attribute back to that source.
    ''' </summary>
    Private Sub ResetFrames()
        If WebBrowser1.Document IsNot Nothing Then
            Dim hWin As HtmlWindow = WebBrowser1.Document.Window
            For Each frame As HtmlWindow In hWin.Frames
                Dim frameElement As System.Windows.Forms.HtmlElement = frame.WindowFrameElement
                Dim src As String = frameElement.GetAttribute("SRC")
                If Not src.Equals(frame.Url.ToString) Then
                    frame.Navigate(New Uri(src))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Template resolution for web scripts; RunWebScript uses this method and not the local one
    ''' above.
    ''' </summary>
    Private Function InsertDynamicValue(pSourceValue As String, pValueToChange As String, Optional pOffset As Integer = 0, Optional pLength As Integer = 0) As String
        Return GlobalModule.InsertDynamicValue2(pSourceValue, pValueToChange, pOffset, pLength, Nothing)
    End Function


#End Region

#Region "Web Scripts"

    Private Sub ButtonBack_Click(sender As Object, e As EventArgs) Handles ButtonBack.Click
        If WebBrowser1.CanGoBack Then
            WebBrowser1.GoBack()
        End If
    End Sub

    Private Sub ButtonForward_Click(sender As Object, e As EventArgs) Handles ButtonForward.Click
        If WebBrowser1.CanGoForward Then
            WebBrowser1.GoForward()
        End If
    End Sub

    Private Sub ButtonHome_Click(sender As Object, e As EventArgs) Handles ButtonHome.Click
    End Sub

    Private Sub ButtonEnter_Click(sender As Object, e As EventArgs) Handles ButtonEnter.Click
        If Not String.IsNullOrWhiteSpace(TextBoxUrl.Text) Then
            Navigate(TextBoxUrl.Text)
        End If
    End Sub

    Private Sub ButtonRefresh_Click(sender As Object, e As EventArgs) Handles ButtonRefresh.Click
        WebBrowser1.Refresh()
    End Sub

    Private Sub ButtonStop_Click(sender As Object, e As EventArgs) Handles ButtonStop.Click
        WebBrowser1.Stop()
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click

    End Sub

    Private Sub ButtonSettings_Click(sender As Object, e As EventArgs) Handles ButtonSettings.Click
        WebBrowser1.ShowPropertiesDialog()
    End Sub

    ''' <summary>
    ''' The flag is cleared before navigating, so WaitForComplete cannot see the old page as
    ''' complete.
    ''' </summary>
    Private Sub Navigate(pUrl As String)
        _isDocumentCompleted = False
        WebBrowser1.Navigate(pUrl)
    End Sub
#End Region


#Region "Webserver"


    ''' <summary>
    ''' Creates the TCP listener with the port and end-of-transmission setting, attaches the
    ''' handlers and registers the two fixed requests. Listening starts only if initialisation
    ''' succeeded, and the result of Start is returned.
    ''' </summary>
    Private Function InitSocketScanner(pPort As Integer, pUseEndChar As Boolean) As Boolean
        Me.M_Socket = New SocketListener
        Dim initOk As Boolean = M_Socket.cf(pPort, pUseEndChar)

        AddHandler M_Socket.BarcodeScanned, AddressOf Listener_BarcodeScanned
        AddHandler M_Socket.OnAnfrage, AddressOf Listener_OnAnfrage

        M_Socket.AddAnfrage(CLIENTANFRAGE_LIZENZ)
        M_Socket.AddAnfrage(CLIENTANFRAGE_PING)

        If initOk Then
            AddLog("Listening for TCP Socket " & pPort.ToString & " activated")
            Return M_Socket.Start
        End If

        Return False
    End Function

    ''' <summary>
    ''' Answers the registered fixed requests on the asking connection; any other request text gets
    ''' no reply.
    ''' </summary>
    Private Sub Listener_OnAnfrage(ByVal sender As Object, ByVal e As AnfrageEventArgs)
        Dim L_Socket As IDataListener = TryCast(sender, IDataListener)
        Select Case e.Anfrage
            Case CLIENTANFRAGE_LIZENZ
                L_Socket.SendString(e.AnfrageSteller, "1")
                Return
            Case CLIENTANFRAGE_PING
                L_Socket.SendString(e.AnfrageSteller, "pong")
            Case Else
                Return
        End Select
    End Sub


    ''' <summary>
    ''' Handles a barcode from the TCP socket on the listener's thread and always answers the
    ''' sender. Pipe mode types the barcode into the focused window and answers OK. Otherwise the
    ''' scan goes to a matching web script or to the Panda scanner's ProcessCompeleteScan. Past the
    ''' test limit the reply is NOK.
    ''' </summary>
    Private Sub Listener_BarcodeScanned(sender As Object, e As BarcodeEventArgs, socket As Net.Sockets.Socket)
        If Not Lizenz.Licensed Then
            _webServerCounter += 1
            If (_webServerCounter > maxCallsTest) Then
                Invoke(New DisplayMessage_delegate(AddressOf DisplayMessage), "Licence limit reached.")
                SetAndSendParameters("NOK", socket)
                Return
            End If
        End If
        WebServer.ReceiveParameter = e.Barcode
        Try
            If Me.CheckBoxPipeToKeyboard.Checked Then
                Me.Invoke(Sub() System.Windows.Forms.SendKeys.SendWait(SendKeysLiteral(e.Barcode)))
                SetAndSendParameters("OK", socket)
            Else
                Me.Invoke(Sub()
                              Me.ListBoxMessages.Items.Add("Received input (tcpip socket): " + e.Barcode)
                              Me.ListBoxMessages.SelectedIndex = Me.ListBoxMessages.Items.Count - 1
                          End Sub)

                Dim listOfReports As New List(Of ExecuteReport)
                Dim hasAlreadyReceivedResponse As Boolean = False
                ' Every transaction with a web script whose validity regex matches runs that
                ' script. A later match replaces the reports of an earlier one, so the last
                ' matching script decides the answer.
                For Each lActivity In _pandaScanner.Activities
                    For Each lTransaction In lActivity.Transactions
                        If Not IsNothing(lTransaction.WebScript) Then
                            For i As Integer = 0 To lTransaction.RegExValids.Count - 1
                                Dim rgMatchCollection As MatchCollection = lTransaction.RegExValids.Item(i).Matches(e.Barcode)
                                If rgMatchCollection.Count > 0 Then
                                    listOfReports = RunWebScript(e.Barcode, lTransaction.WebScript)
                                    hasAlreadyReceivedResponse = True
                                End If
                            Next
                        End If
                    Next
                Next
                If Not hasAlreadyReceivedResponse Then
                    listOfReports = _pandaScanner.ProcessCompeleteScan(e.Barcode, SapInfoList)
                End If

                ' The answer starts as OK. A report with an ACK result sets the answer to that
                ' text, and a failure without one sets NOK. Later reports overwrite earlier ones.
                ' Example: a failure and then a success with ACK "X" gives "X", but the reverse
                ' order gives "NOK".
                Dim ReturnCode As String = "OK"
                For Each exReport In listOfReports
                    Dim previousExecuteReport As ExecuteReport = exReport
                    Dim localMessage = previousExecuteReport.CustomErrorMessage
                    If _LogLevel > 0 Then
                        Me.Invoke(Sub()
                                      Me.ListBoxMessages.Items.Add(localMessage)
                                      Me.ListBoxMessages.SelectedIndex = Me.ListBoxMessages.Items.Count - 1
                                  End Sub)
                    End If
                    If previousExecuteReport.ownMessage <> "" Then
                        Me.Invoke(Sub()
                                      Me.ListBoxMessages.Items.Add(previousExecuteReport.ownMessage)
                                      Me.ListBoxMessages.SelectedIndex = Me.ListBoxMessages.Items.Count - 1
                                  End Sub)
                    End If


                    If previousExecuteReport.ACKresult <> "" Then
                        ReturnCode = previousExecuteReport.ACKresult
                    ElseIf Not previousExecuteReport.Success Then
                        ReturnCode = "NOK"
                    End If
                Next

                SetAndSendParameters(ReturnCode, socket)
            End If
        Catch ex As Exception
            GlobalModule.MLog(ex, "Listener_BarcodeScanned")
        End Try
    End Sub

    ''' <summary>
    ''' Inserts at the top of the list. Called from another thread, it re-enters itself through
    ''' Invoke on the UI thread.
    ''' </summary>
    Private Sub AddLog(ByVal pText As String)
        If Me.InvokeRequired Then
            Me.Invoke(New AddLogDelegate(AddressOf AddLog), pText)
            Exit Sub
        End If
        Me.ListBoxMessages.Items.Insert(0, pText)
    End Sub

    Private Sub SetBarcodeText(ByVal pText As String)
        If Me.InvokeRequired Then
            Me.Invoke(New AddLogDelegate(AddressOf SetBarcodeText), pText)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Detaches both handlers before stopping the listener, so no event reaches the form after it
    ''' has closed.
    ''' </summary>
    Private Sub CloseSocket()
        If (Not M_Socket Is Nothing) Then
            RemoveHandler M_Socket.BarcodeScanned, AddressOf Listener_BarcodeScanned
            RemoveHandler M_Socket.OnAnfrage, AddressOf Listener_OnAnfrage
            M_Socket.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Sets the value of every send parameter whose name and result both match, so a parameter can
    ''' carry different values per result code.
    ''' </summary>
    Private Sub SetScannerParameters(pResult As String, pParameterName As String, pParameterValue As String)
        For Each lParam As clsServerSendParameter In _pandaScanner.PandaSetting.SendParameters
            If lParam.Name = pParameterName And lParam.Result = pResult Then
                lParam.Value = pParameterValue
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the XML reply from the Panda send parameters for the given result and writes it to
    ''' the socket that sent the scan. An empty result sends nothing.
    ''' </summary>
    Private Sub SetAndSendParameters(pResultValue As String, pSocket As Net.Sockets.Socket)
        If Not String.IsNullOrEmpty(pResultValue) Then
            Dim xmlResponse As String
            Dim returnResponseDoc As Xml.XmlDocument
            Dim response As String

            returnResponseDoc = CreateXmlDocumentFromString(_pandaScanner.PandaSetting.SendParameters, pResultValue)

            xmlResponse = returnResponseDoc.InnerXml.ToString
            response = xmlResponse
            M_Socket.SendString(pSocket, response)

        End If
    End Sub
#End Region


#Region "Cyclic timer"

    ''' <summary>
    ''' Shows the oldest queued result and removes it, so one result is shown per tick. Failures
    ''' show their custom text, or error details at log level 2 or higher. Successes show their text
    ''' at log level 1 or higher and the sent value at level 3. The tick also restarts
    ''' BackgroundWorker1 if it has stopped.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Try
            If Me._results.Count > 0 Then
                If Not Me._results(0).Message.Success Then
                    Try
                        If Not IsNothing(Me._results(0).Message.CustomErrorMessage) AndAlso Me._results(0).Message.CustomErrorMessage <> "" And IsNothing(Me._results(0).Message.Exception) Then
                            Me.ListBoxMessages.Items.Add(Me._results(0).Message.CustomErrorMessage)
                        ElseIf _LogLevel > 1 Then
                            Me.ListBoxMessages.Items.Add("(" + Me._results(0).Message.ErrorCode.ToString() + ": " + Me._results(0).Message.GuiScriptProgram.ToString() + "/" + Me._results(0).Message.GuiScriptDynpro + ") " + Me._results(0).Message.Exception.Message.ToString())
                        End If
                    Catch
                        If _LogLevel > 1 Then
                            If Not IsNothing(Me._results(0).Message.ErrorCode) Then
                                Me.ListBoxMessages.Items.Add("(" + Me._results(0).Message.ErrorCode.ToString() + ") ")
                            ElseIf Not IsNothing(Me._results(0).Message.CustomErrorMessage) Then
                                Me.ListBoxMessages.Items.Add("(" + Me._results(0).Message.CustomErrorMessage.ToString() + ") ")
                            Else
                                Me.ListBoxMessages.Items.Add("Error (unknown)")
                            End If
                        End If
                    End Try
                    If Not IsNothing(Me._results(0).Message.Exception) Then
                        GlobalModule.Log(Me._results(0).Message.Exception, "")
                    End If
                Else
                    If _LogLevel > 2 Then Me.ListBoxMessages.Items.Add(Me._results(0).Message.Value.ToString() + " transmitted")
                    If _LogLevel > 0 Then Me.ListBoxMessages.Items.Add(Me._results(0).Message.CustomErrorMessage)
                End If
                If Me._results(0).Message.ownMessage <> "" Then
                    Me.ListBoxMessages.Items.Add(Me._results(0).Message.ownMessage)
                End If
                Dim max As Integer = _MAXinputItems
                ' When the list exceeds _MAXinputItems, the two oldest lines go. Example: with
                ' 1000 allowed, 1001 lines become 999.
                If Me.ListBoxMessages.Items.Count > max Then
                    Me.ListBoxMessages.Items.RemoveAt(0)
                    Me.ListBoxMessages.Items.RemoveAt(0)
                End If
                Me.ListBoxMessages.SelectedIndex = Me.ListBoxMessages.Items.Count - 1
                SyncLock Me._results
                    ' Removing under the lock keeps the worker from adding while the head is taken
                    ' out.
                    Me._results.RemoveAt(0)
                End SyncLock
            End If
            ' A worker that closing the window has stopped is not started again.
            If Not Me.BackgroundWorker1.IsBusy AndAlso Not Me.BackgroundWorker1.CancellationPending Then
                Dim bgwParam As BGWStruct = New BGWStruct
                bgwParam.scans = Me._pendingScans
                bgwParam.scanners = _scanners
                bgwParam.results = Me._results
                Me.BackgroundWorker1.RunWorkerAsync(bgwParam)
            End If
        Catch exMain As Exception
            MsgBox(exMain.Message)
        End Try
    End Sub

#Region "MessageBox on clicking the BarCode"
    Private Sub ListBoxMessages_MouseDown(sender As Object, e As MouseEventArgs) Handles ListBoxMessages.MouseDown
        Dim max As Integer = Me.ListBoxMessages.Items.Count
        Dim min As Integer = 0
        Dim strMessages As String = ""
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Dim maxlist As Integer = CPreadInt("MAXLIST", "100")
            If max > maxlist Then
                min = max - maxlist
            End If
            For i As Integer = min To max - 1
                strMessages += Me.ListBoxMessages.Items.Item(i).ToString + vbCrLf
            Next
            Dim messages As New FormMessages(strMessages, "Log (1)" & Now(), "")
            messages.Show()
        End If
    End Sub

    Private Sub LabelSoapServerStatus_Click(sender As Object, e As EventArgs) Handles LabelSoapServerStatus.Click
        MsgBox("URI: " + GetURIs(), , "SOAP config")
    End Sub
#End Region
#End Region

#Region "Zebra scanner"
#Region "Initializing zebra scanner"
    ''' <summary>
    ''' Creates the shared device object on first use, copies this scanner's accepted and rejected
    ''' sequences and its acknowledgement settings into it, and subscribes to device events.
    ''' </summary>
    Private Sub SetZebraScannerSettings(pScanner As clsScanner)
        If IsNothing(zebraScanner) Then
            zebraScanner = New ScanTX.Zebra.clsZebraScanner(ScanTX.Zebra.ScannerType.All, False)
        End If
        _zebraScanner = pScanner
        zebraScanner.AcceptedSequence.Clear()
        zebraScanner.AcceptedSequence.AddRange(_zebraScanner.ZebraSetting.AcceptedSequence)
        zebraScanner.RejectedSequence.Clear()
        zebraScanner.RejectedSequence.AddRange(_zebraScanner.ZebraSetting.RejectedSequence)
        zebraScanner.HostAcknowledgement = _zebraScanner.ZebraSetting.HostAcknowledgement
        zebraScanner.PromptOnError = _zebraScanner.ZebraSetting.PromptOnError
        zebraScanner.FormInput = Me

        ' Looks up the configured serial number in the device table, which throws if the device is
        ' not attached.
        currentScanner = zebraScanner.ScannerLookup.Item(pScanner.ZebraSetting.SerialNumber)
        ' Removing before adding keeps exactly one subscription when several Zebra scanners call
        ' this method.
        RemoveHandler zebraScanner.OnBarcodeScanned, AddressOf OnBarcodeScanned
        AddHandler zebraScanner.OnBarcodeScanned, AddressOf OnBarcodeScanned


        Dim events As ScanTX.Zebra.ScannerEvent = ScanTX.Zebra.ScannerEvent.SUBSCRIBE_BARCODE Or ScanTX.Zebra.ScannerEvent.SUBSCRIBE_IMAGE Or ScanTX.Zebra.ScannerEvent.SUBSCRIBE_VIDEO Or ScanTX.Zebra.ScannerEvent.SUBSCRIBE_RMD Or ScanTX.Zebra.ScannerEvent.SUBSCRIBE_PNP Or ScanTX.Zebra.ScannerEvent.SUBSCRIBE_OTHER
        zebraScanner.SubscribeEvents(events)
    End Sub
#End Region

#Region "OnBarcodeScanned event"
    ''' <summary>
    ''' Handles a Zebra barcode the same way as the socket handler, then reports the outcome through
    ''' e. Success is True only if at least one report succeeded and no failure was of type ErrorM
    ''' or Alarm. Example: one success and one Alarm failure gives False.
    ''' </summary>
    Private Sub OnBarcodeScanned(sender As Zebra.clsZebraScanner, ByRef e As Zebra.BarcodeEventArgs)
        Dim codeValue = e.DataLabel
        If IsNothing(zebraScanner) Then zebraScanner = New ScanTX.Zebra.clsZebraScanner(ScanTX.Zebra.ScannerType.All, False)
        If Not Lizenz.Licensed Then
            _zebraCounter += 1
            If (_zebraCounter > maxCallsTest) Then
                Invoke(New DisplayMessage_delegate(AddressOf DisplayMessage), "Licence limit reached.")
                Return
            End If
        End If

        Try
            ' Pipe mode types the code into the focused window and leaves e.Success unchanged.
            If Me.CheckBoxPipeToKeyboard.Checked Then
                Me.Invoke(Sub() System.Windows.Forms.SendKeys.SendWait(SendKeysLiteral(codeValue)))
            Else

                If Me.ListBoxMessages.InvokeRequired Then
                    Me.ListBoxMessages.Invoke(Sub()
                                                  Me.ListBoxMessages.Items.Add("Received input (Zebra): " + codeValue)
                                                  Me.ListBoxMessages.SelectedIndex = Me.ListBoxMessages.Items.Count - 1
                                              End Sub)
                Else
                    Me.ListBoxMessages.Items.Add("Received input (Zebra): " + codeValue)
                    Me.ListBoxMessages.SelectedIndex = Me.ListBoxMessages.Items.Count - 1
                End If

                Dim listOfReports As New List(Of ExecuteReport)
                Dim hasAlreadyReceivedResponse As Boolean = False
                For Each lActivity In _zebraScanner.Activities
                    For Each lTransaction In lActivity.Transactions
                        If Not IsNothing(lTransaction.WebScript) Then
                            For i As Integer = 0 To lTransaction.RegExValids.Count - 1
                                Dim rgMatchCollection As MatchCollection = lTransaction.RegExValids.Item(i).Matches(codeValue)
                                If rgMatchCollection.Count > 0 Then
                                    listOfReports = RunWebScript(codeValue, lTransaction.WebScript)
                                    hasAlreadyReceivedResponse = True
                                End If
                            Next
                        End If
                    Next
                Next
                If Not hasAlreadyReceivedResponse Then
                    listOfReports = _zebraScanner.ProcessCompeleteScan(codeValue, SapInfoList)
                End If

                Dim atLeastOneSuccess As Boolean = False
                Dim atLeastOneError As Boolean = False
                For Each exReport In listOfReports
                    Dim previousExecuteReport As ExecuteReport = exReport
                    If Not previousExecuteReport.Success And (previousExecuteReport.InternalErrorType = ExecuteReport.ErrorType2.ErrorM Or previousExecuteReport.InternalErrorType = ExecuteReport.ErrorType2.Alarm) Then
                        atLeastOneError = True
                    End If
                    If previousExecuteReport.Success Then
                        atLeastOneSuccess = True
                    End If
                    Dim localMessage = previousExecuteReport.CustomErrorMessage
                    If _LogLevel > 0 Then
                        If Me.ListBoxMessages.InvokeRequired Then
                            Me.ListBoxMessages.Invoke(Sub()
                                                          Me.ListBoxMessages.Items.Add(localMessage)
                                                          Me.ListBoxMessages.SelectedIndex = Me.ListBoxMessages.Items.Count - 1
                                                      End Sub)
                        Else
                            Me.ListBoxMessages.Items.Add(localMessage)
                            Me.ListBoxMessages.SelectedIndex = Me.ListBoxMessages.Items.Count - 1
                        End If
                    End If
                    If previousExecuteReport.ownMessage <> "" Then
                        If Me.ListBoxMessages.InvokeRequired Then
                            Me.ListBoxMessages.Invoke(Sub()
                                                          Me.ListBoxMessages.Items.Add(previousExecuteReport.ownMessage)
                                                          Me.ListBoxMessages.SelectedIndex = Me.ListBoxMessages.Items.Count - 1
                                                      End Sub)
                        Else
                            Me.ListBoxMessages.Items.Add(previousExecuteReport.ownMessage)
                            Me.ListBoxMessages.SelectedIndex = Me.ListBoxMessages.Items.Count - 1
                        End If
                    End If
                Next
                If atLeastOneSuccess And Not atLeastOneError Then
                    e.Success = True
                Else
                    e.Success = False
                End If
            End If
        Catch ex As Exception
            GlobalModule.MLog(ex, "port_DataReceived")
        End Try
    End Sub
#End Region
#End Region

#Region "AddHandler port.DataReceived to RS232-Connections"

    ''' <summary>
    ''' Runs on the serial port's thread each time data arrives, and treats whatever ReadExisting
    ''' returns as one scan. It then answers with the scanner's valid or false acknowledgement bytes
    ''' when acknowledgement is enabled. The result rules are the same as in OnBarcodeScanned.
    ''' </summary>
    Private Sub port_DataReceived(sender As Object, e As SerialDataReceivedEventArgs)
        If Not Lizenz.Licensed Then
            _rs232Counter += 1
            If (_rs232Counter > maxCallsTest) Then
                Invoke(New DisplayMessage_delegate(AddressOf DisplayMessage), "Licence limit reached.")
                Return
            End If
        End If

        ' The sender is the opened port itself, the key stored in Load.
        Dim scannerPort As clsScanner = indiciesConnection.Item(sender)
        Dim sp As SerialPort = CType(sender, SerialPort)
        Dim codeValue As String = sp.ReadExisting

        Try
            If Me.CheckBoxPipeToKeyboard.Checked Then
                Me.Invoke(Sub() System.Windows.Forms.SendKeys.SendWait(SendKeysLiteral(codeValue)))
                ' In pipe mode the valid acknowledgement is always sent, because no processing
                ' happens.
                If scannerPort.RS232Setting.hAckEnabled Then
                    sp.Write(scannerPort.RS232Setting.hAckValid, 0, scannerPort.RS232Setting.hAckValid.Length)
                End If
            Else
                Me.Invoke(Sub()
                              Me.ListBoxMessages.Items.Add("Received input (RS232): " + codeValue)
                              Me.ListBoxMessages.SelectedIndex = Me.ListBoxMessages.Items.Count - 1
                          End Sub)

                Dim listOfReports As New List(Of ExecuteReport)
                Dim hasAlreadyReceivedResponse As Boolean = False
                For Each lActivity In scannerPort.Activities
                    For Each lTransaction In lActivity.Transactions
                        If Not IsNothing(lTransaction.WebScript) Then
                            For i As Integer = 0 To lTransaction.RegExValids.Count - 1
                                Dim rgMatchCollection As MatchCollection = lTransaction.RegExValids.Item(i).Matches(codeValue)
                                If rgMatchCollection.Count > 0 Then
                                    listOfReports = RunWebScript(codeValue, lTransaction.WebScript)
                                    hasAlreadyReceivedResponse = True
                                End If
                            Next
                        End If
                    Next
                Next
                If Not hasAlreadyReceivedResponse Then
                    listOfReports = scannerPort.ProcessCompeleteScan(codeValue, SapInfoList)
                End If

                Dim atLeastOneSuccess As Boolean = False
                Dim atLeastOneError As Boolean = False
                For Each exReport In listOfReports
                    Dim previousExecuteReport As ExecuteReport = exReport
                    If Not previousExecuteReport.Success And (previousExecuteReport.InternalErrorType = ExecuteReport.ErrorType2.ErrorM Or previousExecuteReport.InternalErrorType = ExecuteReport.ErrorType2.Alarm) Then
                        atLeastOneError = True
                    End If
                    If previousExecuteReport.Success Then
                        atLeastOneSuccess = True
                    End If
                    Dim localMessage = previousExecuteReport.CustomErrorMessage
                    Me.Invoke(Sub()
                                  If _LogLevel > 0 Then
                                      Me.ListBoxMessages.Items.Add(localMessage)
                                      Me.ListBoxMessages.SelectedIndex = Me.ListBoxMessages.Items.Count - 1
                                  End If
                                  If previousExecuteReport.ownMessage <> "" Then
                                      Me.ListBoxMessages.Items.Add(previousExecuteReport.ownMessage)
                                      Me.ListBoxMessages.SelectedIndex = Me.ListBoxMessages.Items.Count - 1
                                  End If
                              End Sub)


                Next
                If scannerPort.RS232Setting.hAckEnabled Then
                    If atLeastOneSuccess And Not atLeastOneError Then
                        sp.Write(scannerPort.RS232Setting.hAckValid, 0, scannerPort.RS232Setting.hAckValid.Length)
                    Else
                        sp.Write(scannerPort.RS232Setting.hAckFalse, 0, scannerPort.RS232Setting.hAckFalse.Length)
                    End If
                End If
            End If
        Catch ex As Exception
            GlobalModule.MLog(ex, "port_DataReceived")
        End Try
    End Sub
#End Region

#Region "BLE Beacon - Bluetooth Low Energy"

    ''' <summary>
    ''' Runs when the receiver reports a new nearby beacon. A BLE point fires its PowerShell scripts
    ''' only if all three hold: some beacon is closer than the point's distance, every such beacon
    ''' is in the point's list, and the point's quiet period has passed.
    ''' </summary>
    Private Sub BleReceiver_newBeaconNear(ByVal pBeaconsList As List(Of clsBeacon), ByVal pNewBeacon As clsBeacon) Handles BLEReceiver.newBeaconNear
        Dim B1 As List(Of clsScanner) = _scanners.FindAll(Function(x) x.ScannerType = clsScanner.ScannerTypes.BLE)
        For Each pPairList As clsScanner In B1
            For Each pPair As clsActivity In pPairList.Activities
                For Each pXBlePoint As clsBlePoint In pPair.Blepoints
                    'check if the other beacons are as defined. This is unnecesary, if the blepoint is only a single beacon
                    ' Each point checks its own copy of the nearer beacons, so one point's distance
                    ' does not prune the list for the next.
                    Dim nearBeacons = pBeaconsList.FindAll(Function(x) x.Distance < pXBlePoint.Distance)
                    ' A point without beacons never fires. The time check comes last, so only a
                    ' point that fits is recorded as fired.
                    If nearBeacons.Any AndAlso pXBlePoint.Beacons.Any AndAlso _
                     IsBeaconListFit(nearBeacons, pXBlePoint.Beacons) AndAlso _
                     IsPeriodOfTimeOver(pPair.GUID, pXBlePoint) Then
                        If Not Lizenz.Licensed Then
                            _bleCounter += 1
                            If (_bleCounter > maxCallsTest) Then
                                MsgBox("Test Licence: limit reached.")
                                Return
                            End If
                        End If
                        'Execute all powerShellscript
                        For Each currentScript As clsScript In pXBlePoint.PowershellScripts
                            Dim args As Hashtable = New Hashtable
                            If Not String.IsNullOrEmpty(currentScript.PathToOutputFile) Then args.Add("PathToOutputFile", currentScript.PathToOutputFile)
                            currentScript.ExecuteScript(currentScript.PathToPowerShellScript, args, Nothing)
                        Next
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Returns True only if each received beacon matches a stored beacon by UUID, Major and Minor.
    ''' Extra stored beacons do not matter, and an empty received list gives True.
    ''' </summary>
    Private Function IsBeaconListFit(ByVal pBeaconsReceived As List(Of clsBeacon), ByVal pBeaconsSaved As List(Of clsBeacon)) As Boolean
        For Each currentBeaconSaved As clsBeacon In pBeaconsReceived
            If Not pBeaconsSaved.Exists(Function(b) b.UUID = currentBeaconSaved.UUID And b.Major = currentBeaconSaved.Major And b.Minor = currentBeaconSaved.Minor) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Record of when a BLE point of an activity last fired and how many seconds it must stay
    ''' quiet.
    ''' </summary>
    Private Structure BlePointEventTimeStamp
        Public activityGuid As Guid
        Public blepointGuid As Guid
        Public periodOfTime As Integer
        Public timestamp As DateTime
    End Structure

    ''' <summary>
    ''' Drops expired records, then returns False if the same activity and point fired within its
    ''' period, otherwise records this firing and returns True. Example with 30 s: firing at 0 s, a
    ''' new event at 10 s is refused and one at 31 s fires again.
    ''' </summary>
    Private Function IsPeriodOfTimeOver(ByVal pActivityGuid As Guid, ByVal pBlepoint As clsBlePoint) As Boolean
        blePointEventList.RemoveAll(Function(x) x.timestamp < DateTime.Now.AddSeconds(-x.periodOfTime))
        Dim currentEvent As New BlePointEventTimeStamp With {.activityGuid = pActivityGuid, .blepointGuid = pBlepoint.GUID, .periodOfTime = pBlepoint.PeriodOfTime, .timestamp = DateTime.Now}
        If blePointEventList.Any AndAlso blePointEventList.Exists(Function(x) x.activityGuid = currentEvent.activityGuid And _
                x.blepointGuid = currentEvent.blepointGuid) Then
            Return False
        Else
            blePointEventList.Add(currentEvent)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Detaches the receiver's advertisement handlers before stopping its watcher, the reverse of
    ''' StartWatcher.
    ''' </summary>
    Private Sub StopWatcher()
        RemoveHandler BLEReceiver.watcher.Received, AddressOf BLEReceiver.OnAdvertisementReceived
        RemoveHandler BLEReceiver.watcher.Stopped, AddressOf BLEReceiver.OnAdvertisementWatcherStopped
        BLEReceiver.watcher.Stop()
    End Sub

    ''' <summary>
    ''' Attaches the receiver's own advertisement handlers before the watcher starts, so no
    ''' advertisement is missed.
    ''' </summary>
    Private Sub StartWatcher()
        AddHandler BLEReceiver.watcher.Received, AddressOf BLEReceiver.OnAdvertisementReceived
        AddHandler BLEReceiver.watcher.Stopped, AddressOf BLEReceiver.OnAdvertisementWatcherStopped
        BLEReceiver.watcher.Start()
    End Sub

#End Region
End Class
