Imports System.Management.Automation
Imports System.IO.Ports
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports SAPFEWSELib
Imports System.ComponentModel
Imports System.Runtime.InteropServices.WindowsRuntime
Imports Windows.Devices.Bluetooth.Advertisement

''' <summary>
''' Capture window. It collects scans from keyboard input, serial ports, SOAP and BLE beacons and
''' queues them for a background worker. While PowerShell scripts are configured, it also polls SAP
''' GUI for screen changes.
''' </summary>
Public Class FormProcessInput

#Region "Variables"
    Private _scanners As List(Of clsScanner)
    Private _parameters As List(Of clsParameter)
    Private _pendingScans As New List(Of Scan)
    Private _results As New List(Of ScanResult)
    Private WithEvents BLEReceiver As clsBleReceiver = Nothing
    Private ports As New List(Of SerialPort)
    ''' <summary>
    ''' Maps each opened SerialPort to the clsScanner whose settings it was created from.
    ''' </summary>
    Private indiciesConnection As New Hashtable
    ''' <summary>
    ''' SAP screen states in the order they changed. The polling worker writes them, and they are
    ''' read when scans and scripts need screen values.
    ''' </summary>
    Private SapInfoList As List(Of FormInput.SapInfos)
    Private blePointEventList As List(Of BlePointEventTimeStamp)
    ''' <summary>
    ''' Time of the last keystroke or Enter, used to tell scanner bursts from typing.
    ''' </summary>
    Private oldTimeStamp As DateTime = Now
    Private _genericCounter As Integer = 0  'Used to limit the number of free transactions in non-licensed mode
    Private _soapCounter As Integer = 0  'Used to limit the number of free transactions in non-licensed mode
    Private _rs232Counter As Integer = 0  'Used to limit the number of free transactions in non-licensed mode
    Private _bleCounter As Integer = 0  'Used to limit the number of free transactions in non-licensed mode

    ''' <summary>
    ''' Argument for BackgroundWorker1. It shares the form's lists rather than copies of them.
    ''' </summary>
    Private Structure BGWStruct
        Public scans As List(Of Scan)
        Public scanners As List(Of clsScanner)
        Public results As List(Of ScanResult)
    End Structure

    ''' <summary>
    ''' One running waiting period of a blepoint within an activity; periodOfTime is in seconds.
    ''' </summary>
    Private Structure BlePointEventTimeStamp
        Public activityGuid As Guid
        Public blepointGuid As Guid
        Public periodOfTime As Integer
        Public timestamp As DateTime
    End Structure

    Private Delegate Sub DisplayMessage_delegate(ByVal message As String)

#End Region

    Private Sub FormProcessInput_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Saved on close so the next start shows the same max delay.
        Settings.MaxDelay = CInt(TextBoxTime.Text)

        'Cancel all threads
        If BackgroundWorker1.WorkerSupportsCancellation Then BackgroundWorker1.CancelAsync()
        If BackgroundWorkerWindowChanged.WorkerSupportsCancellation Then BackgroundWorkerWindowChanged.CancelAsync()
        For Each port As SerialPort In ports
            If port.IsOpen Then
                port.Close()
            End If
            RemoveHandler port.DataReceived, AddressOf port_DataReceived
        Next
        Do Until BackgroundWorker1.CancellationPending 'Wait until all threads have finished.
        Loop
        Do Until BackgroundWorkerWindowChanged.CancellationPending 'Wait until all threads have finished.
        Loop
        If IsSoapServerRunning Then StopSoapServer()
        If Not IsNothing(BLEReceiver) Then
            StopWatcher()
        End If
    End Sub

    Private Sub FormProcessInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Load parameters
        _parameters = XmlObject(Of clsParameter).LoadAll

        'Read settings and check which scanners should be activated
        _scanners = XmlObject(Of clsScanner).LoadAll

        'Remove inactive scanners
        _scanners.RemoveAll(Function(scanner) scanner.Active = False)
        Dim isSoapServerNeeded As Boolean = False   'SoapServer is only needed to be started if REST or SOAP Scanners are used. Otherwise this is an unnecessary big API exposure
        Dim isPipeToKeyBoardNeeded As Boolean = False
        Dim isAutoFocusNeeded As Boolean = False
        'Checks what scanner is used and adjusts options accordingly
        For i As Integer = 0 To _scanners.Count - 1
            Select Case _scanners(i).ScannerType

                Case clsScanner.ScannerTypes.RS232
                    'RS232 needs the capability to send keyboard input
                    isPipeToKeyBoardNeeded = True
                    Dim rs232Setting = _scanners(i).RS232Setting
                    Try
                        Dim mPort As New SerialPort(rs232Setting.COMPort, rs232Setting.BaudRate, rs232Setting.Parity, rs232Setting.DataBits, rs232Setting.StopBits)
                        mPort.DtrEnable = rs232Setting.DtrEnabled
                        mPort.RtsEnable = rs232Setting.RtsEnabled
                        mPort.Handshake = rs232Setting.HandShake

                        mPort.Open()
                        AddHandler mPort.DataReceived, AddressOf port_DataReceived
                        ports.Add(mPort)
                        ' Keyed by the SerialPort object so port_DataReceived can find the scanner
                        ' settings from its sender.
                        indiciesConnection.Add(ports(ports.Count - 1), _scanners(i))

                    Catch ex As Exception
                        ' A port that fails to open is not added. Its scanner stays listed in the
                        ' grid but receives nothing.
                        MsgBox("An error occurred while creating RS232 connection.")
                    End Try

                Case clsScanner.ScannerTypes.SOAP
                    'Check if SOAP Server should be started at start
                    isSoapServerNeeded = True

                Case clsScanner.ScannerTypes.Generic
                    isAutoFocusNeeded = True

                Case clsScanner.ScannerTypes.BLE
                    Try
                        'Create watcher
                        BLEReceiver = New clsBleReceiver()
                        If Not IsNothing(BLEReceiver) Then
                            blePointEventList = New List(Of BlePointEventTimeStamp)
                            Dim beaconSetting = _scanners(i).BLESetting
                            BLEReceiver.companyID = beaconSetting.CompanyID
                            BLEReceiver.minRssi = beaconSetting.MinRssi
                            BLEReceiver.clearTime = beaconSetting.ClearTime
                            BLEReceiver.beaconsWhiteList = XmlObject(Of clsBeacon).LoadAll
                            StartWatcher()
                        End If
                    Catch ex As Exception
                        MsgBox("This device does not support BLE.")
                    End Try
            End Select
        Next

        'Don't show SOAP items if set inactive
        If Not isSoapServerNeeded Then
            LabelSoapServerStatus.Visible = False
            LabelSoapServerText.Visible = False
            ButtonStartSoapServer.Visible = False
            ButtonStopSoapServer.Visible = False
            LabelActiveScannerText.Visible = False
            LabelPendingScansStatus.Visible = False
            LabelPendingScansText.Visible = False
        End If

        'Hide if no option neeed
        If Not isPipeToKeyBoardNeeded Then CheckBoxPipeToKeyboard.Visible = False

        'Hide if no option needed
        If Not isAutoFocusNeeded Then
            CheckBoxAutoFocus.Visible = False
            ' Unchecking also fires CheckBox1_CheckedChanged, which clears the TopMost that the
            ' designer turned on.
            CheckBoxAutoFocus.Checked = False
        End If

        'Bind scanners to data grid view to see status and config
        Me.DataGridView1.DataSource = _scanners
        ' The bound scanner type must expose a Comment property. Otherwise Columns("Comment") is
        ' Nothing and this line throws.
        Me.DataGridView1.Columns("Comment").Visible = False

        'Start background worker to process pending scans
        Dim ws As New BGWStruct
        ' The struct holds references to the form's lists, so scans the UI thread adds later reach
        ' the worker and its results reach Timer2.
        ws.scans = _pendingScans
        ws.scanners = _scanners
        ws.results = _results
        BackgroundWorker1.WorkerSupportsCancellation = True
        BackgroundWorker1.RunWorkerAsync(ws)

        'Check if a background worker is needed, define in the if-statement below
        BackgroundWorkerWindowChanged.WorkerSupportsCancellation = True
        ' The SAP polling worker starts only when some scanner has a PowerShell script on a
        ' trigger, a command barcode, a transaction or a message handler. Without one, SAP screens
        ' are never recorded.
        For Each scanner As clsScanner In _scanners
            If scanner.Activities.Any(Function(activity) activity.Triggers.Any(Function(trigger) trigger.PowershellScripts.Any)) _
            Or scanner.Activities.Any(Function(activity) activity.Barcodes.Any(Function(barcode) barcode.PowershellScripts.Any)) _
            Or scanner.Activities.Any(Function(activity) activity.Transactions.Any(Function(transaction) transaction.PowerShellScript IsNot Nothing)) _
            Or scanner.Activities.Any(Function(activity) activity.Transactions.Any(Function(transaction) transaction.MessageHandlingList.Any(Function(x) Not String.IsNullOrEmpty(x.PowerShellFile)))) Then
                BackgroundWorkerWindowChanged.RunWorkerAsync()
                Exit For
            End If
        Next

        'Show amount configured
        TextBoxTime.Text = Settings.MaxDelay.ToString

        'Start live-timer
        Me.Timer1.Enabled = True

        'Adjust ScanTX capture form to look more compact if set do so
        If Settings.SmallCaptureMode Then
            Me.Size = New Size(380, 129)
            Me.CheckBoxPipeToKeyboard.Anchor = AnchorStyles.Top Or AnchorStyles.Left
            Me.TextBoxTime.Visible = False
            Me.Label2.Visible = False
            Me.ListBox1.Visible = False

            'Do not allow to maximize ord minimize and not resize
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.MinimumSize = Me.Size
            Me.MaximumSize = Me.Size
            Me.FormBorderStyle = FormBorderStyle.FixedSingle
        End If

        'Set focus on input field
        Me.TextBoxInput.Select()

        'Start focus-timer
        Me.Timer2.Enabled = True
    End Sub

    Private Sub FormProcessInput_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessInput()
        End If
    End Sub


#Region "Local input capture"

    Private Sub BackgroundWorkerWindowChange_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerWindowChanged.DoWork
        'This thread is checking in increments of 50ms (for responsiveness) for a change in SAP, in the case a change is found it will check all scanners/activities/triggers to check if the conditions have been met.
        'If the condition is met the corresponding PowerShell script will be executed.
        Dim oldSapInfo As Object = Nothing
        ' SapInfoList is first created here, so it stays Nothing whenever this worker is not
        ' started. Every reader checks for Nothing first.
        SapInfoList = New List(Of FormInput.SapInfos)
        SapInfoList.Clear()

        'Define if not existing and clear
        Dim parameterFix As clsParameter = _parameters.Find(Function(x) x.Field.Contains("FIX:"))

        Do
            System.Threading.Thread.Sleep(50)
            Try
                ' Throws while no SAP GUI instance is running. The empty Catch swallows it and the
                ' loop retries after the next 50 ms sleep.
                Dim app As GuiApplication = CType(GetObject("SAPGUI").GetScriptingEngine(), GuiApplication)
                For Each con As Object In app.Children
                    For Each info As Object In con.Children
                        Dim sapStateInfo As New FormInput.SapInfos With {
                            .ScreenNumber = info.Info.ScreenNumber,
                            .Program = info.Info.Program,
                            .MessageType = Trim(info.findById("wnd[0]/sbar").MessageType),
                            .ParameterList = New List(Of clsParameter),
                            .TimeStamp = DateTime.Now
                        }

                        'If a fix-field is found clear the barcode-list to make sure that this barcode is starting at least once from the beginning
                        If Not IsNothing(parameterFix) Then
                            ' Reaching the screen that holds the FIX: field wipes the history, so
                            ' values from earlier screens are not carried into this run.
                            If sapStateInfo.ScreenNumber = parameterFix.ParameterDynpro And sapStateInfo.Program = parameterFix.ParameterProgram Then
                                SapInfoList = New List(Of FormInput.SapInfos)
                            End If
                        End If

                        'Check if new entry is just a new timestamp or a change to the last entry, if it is just a new timestamp, the new entry will not be added
                        If IsNothing(oldSapInfo) Then
                            oldSapInfo = sapStateInfo
                        Else
                            ' A poll that shows the same screen, program and message type as the
                            ' last recorded state leaves this connection's session loop. Nothing
                            ' is recorded and no script runs, so scripts fire only on a change.
                            If Not oldSapInfo.ScreenNumber = sapStateInfo.ScreenNumber _
                                Or Not oldSapInfo.Program = sapStateInfo.Program _
                                Or Not oldSapInfo.MessageType = sapStateInfo.MessageType Then
                                oldSapInfo = sapStateInfo
                            Else
                                Exit For
                            End If
                        End If

                        'Check if relevant fields are filled and add them to screen.
                        For Each parameter As clsParameter In _parameters
                            If sapStateInfo.ScreenNumber = parameter.ParameterDynpro And sapStateInfo.Program = parameter.ParameterProgram Then
                                parameter.ParameterValue = Trim(info.findById(parameter.Field).Text)
                                sapStateInfo.ParameterList.Add(parameter)
                            End If
                        Next

                        ' Added before the trigger checks, so LastOrDefault below is this very
                        ' screen. The history is never changed in place but replaced by a new list,
                        ' so a scan reading it on another thread is not disturbed.
                        SapInfoList = New List(Of FormInput.SapInfos)(SapInfoList) From {sapStateInfo}

                        '--- From here the code cycles through all added PowerShell scripts and adjusts it, so it fits the active transaction  ---

                        'Cycle through all scanners
                        For Each scanner As clsScanner In _scanners
                            'Cycle through all active scanners

                            'Cycle through all activities
                            For Each activity In scanner.Activities

                                'Cycle through all triggers
                                For Each trigger As clsTrigger In activity.Triggers

                                    'Strip "B"
                                    Dim msgType = trigger.TriggerType.ToString
                                    ' Only the first letter of the trigger type name is compared
                                    ' with the trimmed status bar message type. A name starting
                                    ' with "B" stands for a status bar with no message.
                                    msgType = msgType.Substring(0, 1)   ' Select first character
                                    If msgType = "B" Then msgType = ""  ' No message type is set to "B" - change it back

                                    'only if trigger is met
                                    If trigger.TriggerDynpro = sapStateInfo.ScreenNumber _
                                        AndAlso trigger.TriggerProgram = sapStateInfo.Program _
                                        AndAlso msgType = sapStateInfo.MessageType Then

                                        'cycle through all PowerShell scripts
                                        For Each script As clsScript In trigger.PowershellScripts

                                            'prepare a hashtable for later argument parsing to the script
                                            Dim prepareHash = New Hashtable

                                            'write configuration for the sapStateInfo.ParameterList already added
                                            If Not IsNothing(SapInfoList) AndAlso Not IsNothing(SapInfoList.LastOrDefault.ParameterList) Then
                                                If Not IsNothing(SapInfoList.LastOrDefault.ParameterList) Then

                                                    'write values from other scripts
                                                    For Each recentParameter In SapInfoList.LastOrDefault.ParameterList
                                                        For Each parameter In trigger.Parameters
                                                            If parameter.ParameterName = recentParameter.ParameterName Then
                                                                prepareHash.Add(parameter.ParameterName, recentParameter.ParameterValue)
                                                            End If
                                                        Next
                                                    Next

                                                End If

                                                'write configuration for the sapStateInfo.ParameterList NOT already added
                                                Dim parameterNeeded = _parameters.FindAll(Function(x) x.ParameterDynpro <> trigger.TriggerDynpro Or x.ParameterProgram <> trigger.TriggerProgram)
                                                If Not IsNothing(parameterNeeded) Then
                                                    'write from screens already visible
                                                    ' A screen seen twice in the history sets the value again
                                                    ' instead of adding it twice.
                                                    For Each oldsap In SapInfoList
                                                        For Each par In parameterNeeded
                                                            If par.ParameterDynpro = oldsap.ScreenNumber AndAlso par.ParameterProgram = oldsap.Program Then
                                                                'write from scripts not extracted
                                                                For Each parameter In oldsap.ParameterList
                                                                    If parameter.ParameterName = par.ParameterName Then
                                                                        prepareHash(par.ParameterName) = parameter.ParameterValue
                                                                        Exit For
                                                                    End If
                                                                Next
                                                            End If
                                                        Next
                                                    Next
                                                End If
                                            End If

                                            'write dynamic output path if set
                                            If Not String.IsNullOrEmpty(script.PathToOutputFile) Then
                                                prepareHash.Add("PathToOutputFile", script.PathToOutputFile)
                                            End If

                                            'execute
                                            script.ExecuteScript(script.PathToPowerShellScript, prepareHash, Nothing)
                                            Exit For

                                        Next
                                    End If
                                Next

                            Next
                        Next
                    Next
                Next
            Catch ex As Exception
            End Try
        Loop Until BackgroundWorkerWindowChanged.CancellationPending
    End Sub


#End Region

    Private Sub ButtonProcess_Click(sender As Object, e As EventArgs) Handles ButtonProcess.Click
        If Not IsNothing(_scanners) Then
            If _scanners.Any(Function(b) b.ScannerType = clsScanner.ScannerTypes.Generic) Then
                ProcessInput()
            Else
                MsgBox("Entry ignored, define GENERIC scanner")
            End If
        Else
            MsgBox("Entry ignored, define GENERIC scanner")
        End If
    End Sub

    Private Sub TextBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBoxInput.KeyUp
        If e.KeyCode = Keys.Enter Then
            ProcessInput()
        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBoxInput.TextChanged
        ' Keystrokes further apart than the max delay (TextBoxTime, in ms) restart the box with
        ' only the latest character, so only fast bursts build up a code. With 100 ms, characters
        ' arriving 20 ms apart accumulate. After a 300 ms pause the next character replaces
        ' everything before it.
        If CInt(Now.Subtract(oldTimeStamp).TotalMilliseconds) > CInt(TextBoxTime.Text) Then
            If TextBoxInput.Text.Length > 0 Then
                Dim s As String = TextBoxInput.Text.Substring(TextBoxInput.Text.Length - 1, 1)
                TextBoxInput.Text = s
                ' Keeps the caret after the kept character so the following keystrokes append to
                ' it.
                TextBoxInput.SelectionStart = 1
            Else
                TextBoxInput.Text = ""
            End If
        End If
        oldTimeStamp = Now
    End Sub

    Private Sub ProcessInput()
        'No change allowed in this section of the code
        If Not Lizenz.Licensed Then
            ' The counter rises on every call, including input later rejected for timing, so the
            ' 101st Enter is refused. Each input channel keeps its own counter.
            _genericCounter += 1
            If _genericCounter > 100 Then
                MsgBox("Test Licence: limit reached.")
                Exit Sub
            End If
        End If

        ' The Enter must follow the last character within the max delay. A scanner sends it at
        ' once, while an Enter pressed by hand after a pause is rejected and its text discarded.
        If CInt(Now.Subtract(oldTimeStamp).TotalMilliseconds) <= CInt(TextBoxTime.Text) Then
            ListBox1.Items.Add("Received input: " + TextBoxInput.Text)
            ListBox1.SelectedIndex = ListBox1.Items.Count - 1

            Dim s As New Scan()
            s.mx = TextBoxInput.Text
            s.ScannerType = clsScanner.ScannerTypes.Generic
            s.Sender = "Generic"
            s.TimeStamp = Now
            SyncLock _pendingScans
                _pendingScans.Add(s)
            End SyncLock

            TextBoxInput.Text = ""
        Else
            ListBox1.Items.Add("Timedifference too large: " + TextBoxInput.Text)
            ListBox1.SelectedIndex = ListBox1.Items.Count - 1
            TextBoxInput.Text = ""
        End If

        ' Both branches reset the timestamp, so the next keystroke is measured from this Enter.
        oldTimeStamp = Now
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabled during the tick so a modal MsgBox here, which keeps pumping messages, cannot
        ' start overlapping ticks. It is re-enabled at the end.
        Timer1.Enabled = False

        'SOAP server
        If IsSoapServerRunning Then
            LabelSoapServerStatus.Text = "Running"
            LabelSoapServerStatus.ForeColor = System.Drawing.Color.ForestGreen
        Else
            LabelSoapServerStatus.Text = "Stopped"
            LabelSoapServerStatus.ForeColor = System.Drawing.Color.DarkRed
        End If

        'Exceptions
        SyncLock CaptureFormExceptionStrings
            While CaptureFormExceptionStrings.Count > 0
                ListBox1.Items.Add(CaptureFormExceptionStrings(0))
                ListBox1.SelectedIndex = ListBox1.Items.Count - 1
                CaptureFormExceptionStrings.RemoveAt(0)
            End While
        End SyncLock

        'SOAP scans
        Dim soapScans As List(Of Scan) = GetSavedScans()
        ' The whole batch is counted before the check. With the counter at 98 and five new scans
        ' it reaches 103, and all five are dropped rather than queued.
        _soapCounter += soapScans.Count
        If Not Lizenz.Licensed And _soapCounter > 100 Then
            MsgBox("Licence limit reached.")
        Else
            SyncLock _pendingScans
                _pendingScans.AddRange(soapScans)
            End SyncLock

            For i = 0 To soapScans.Count - 1
                ListBox1.Items.Add("SOAP Scan: " + soapScans(i).mx + " from " + soapScans(i).Sender)
                ListBox1.SelectedIndex = ListBox1.Items.Count - 1
            Next

        End If

        'Set focus
        If CheckBoxAutoFocus.Checked Then
            ' Runs every 500 ms while Auto-Focus is on. It pulls the window to the front and the
            ' caret back into the input box so scanner keystrokes land here.
            Me.Activate()
            TextBoxInput.Select()
        End If

        Timer1.Enabled = True
    End Sub

#Region "SoapServer"

    Private Sub ButtonStartSoapServer_Click(sender As Object, e As EventArgs) Handles ButtonStartSoapServer.Click
        RunSoapServer()
    End Sub

    Private Sub ButtonStopSoapServer_Click(sender As Object, e As EventArgs) Handles ButtonStopSoapServer.Click
        StopSoapServer()
    End Sub

#End Region

    Private Sub ButtonClean_Click(sender As Object, e As EventArgs) Handles ButtonClean.Click
        If Not IsNothing(SapInfoList) Then
            SapInfoList = New List(Of FormInput.SapInfos)
        End If
        ListBox1.Items.Clear()
        TextBoxInput.Clear()
    End Sub

#Region "Background Threads"

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim ws As BGWStruct = CType(e.Argument, BGWStruct)
        Dim scanners As List(Of clsScanner) = ws.scanners
        Dim scans As List(Of Scan) = ws.scans
        Do
            Threading.Thread.Sleep(50)
            If BackgroundWorker1.CancellationPending Then
                'Check if there are scans pending and ask the operator if he's sure he wants to exit the application
                If scans.Count > 0 Then
                    If CBool(Invoke(Function()
                                        If MsgBox("Pending scans will be lost. Continue?", vbYesNo) = vbYes Then
                                            Return True
                                        Else
                                            Return False
                                        End If
                                    End Function)) Then
                        Exit Do
                    End If
                Else
                    'No scans pending, leave the loop and close thread
                    Exit Do
                End If
            End If
            If scans.Count > 0 Then
                'Process pending scans
                For i As Integer = 0 To scanners.Count - 1
                    ' The oldest scan is handed to every configured scanner of the same type, then
                    ' removed whether or not processing succeeded.
                    If scanners(i).ScannerType = scans(0).ScannerType Then
                        Dim execResult = scanners(i).ProcessCompeleteScan(scans(0).mx, SapInfoList)
                        For Each er As ExecuteReport In execResult
                            Dim scanresult As New ScanResult
                            scanresult.TimeStamp = Now
                            scanresult.Scan = scans(0)
                            scanresult.Message = er

                            SyncLock ws.results
                                ws.results.Add(scanresult)
                            End SyncLock
                        Next
                    End If
                Next
                SyncLock scans
                    scans.RemoveAt(0)
                End SyncLock

                ' Label updates must run on the UI thread, so the worker marshals them through
                ' Invoke.
                Invoke(CType(Sub()
                                 LabelPendingScansStatus.Text = scans.Count.ToString
                             End Sub, Action))
            End If
        Loop
    End Sub

    Private Sub DisplayMessage(ByVal message As String)
        MsgBox(message)
    End Sub

    ''' <summary>
    ''' Runs on a serial port thread, so every UI access below goes through Invoke.
    ''' </summary>
    Private Sub port_DataReceived(sender As Object, e As SerialDataReceivedEventArgs)
        'Check if Licence is available
        If Not Lizenz.Licensed Then
            _rs232Counter += 1
            If _rs232Counter > 100 Then
                Invoke(New DisplayMessage_delegate(AddressOf DisplayMessage), "Licence limit reached.")
                Exit Sub
            End If
        End If

        'Set configuration settings for this capture
        Dim scannerSetting As clsScanner = CType(indiciesConnection.Item(sender), clsScanner)
        Dim port As SerialPort = CType(sender, SerialPort)
        Dim s As String = port.ReadExisting

        Try
            'Practically the same code for keyboard
            'Send each character individually. This is ProcessInput behaviour without processing the input.
            If CheckBoxPipeToKeyboard.Checked = True Then
                ' SendKeys needs the UI thread. SendWait returns once the keys are processed, and
                ' then the positive acknowledgement goes back to the scanner.
                Invoke(CType(Sub() SendKeys.SendWait(SendKeysLiteral(s)), Action))
                If scannerSetting.RS232Setting.hAckEnabled Then
                    port.Write(scannerSetting.RS232Setting.hAckValid, 0, scannerSetting.RS232Setting.hAckValid.Length)
                End If
            Else
                Invoke(CType(Sub()
                                 ListBox1.Items.Add("Received input (RS232): " + s)
                                 ListBox1.SelectedIndex = ListBox1.Items.Count - 1
                             End Sub, Action))

                'Check if the input String matches one of the command barcodes
                'This section runs the script linked to the corresponding action command
                For Each activity In scannerSetting.Activities
                    For Each bcList In activity.Barcodes
                        'search for command string
                        If bcList.BarcodeValue = s Then
                            Invoke(CType(Sub()
                                             ListBox1.Items.Add("Command Barcode")
                                             ListBox1.SelectedIndex = ListBox1.Items.Count - 1
                                         End Sub, Action))
                            For Each script As clsScript In bcList.PowershellScripts
                                If scannerSetting.RS232Setting.hAckEnabled Then
                                    port.Write(scannerSetting.RS232Setting.hAckValid, 0, scannerSetting.RS232Setting.hAckValid.Length)
                                End If

                                'prepare a hashtable for later argument parsing to the script
                                Dim prepareHash = New Hashtable

                                'write configuration for the last screen
                                If Not IsNothing(SapInfoList) AndAlso Not IsNothing(SapInfoList.LastOrDefault.ParameterList) Then
                                    For Each recentParameter In SapInfoList.LastOrDefault.ParameterList
                                        For Each parameter In bcList.Parameters
                                            If parameter.ParameterName = recentParameter.ParameterName Then
                                                'clean parameters and throw parameters for other scripts away
                                                prepareHash.Add(parameter.ParameterName, recentParameter.ParameterValue)
                                            End If
                                        Next
                                    Next

                                    'write configuration for other screen
                                    Dim parameterNeeded = _parameters.FindAll(Function(x) x.ParameterDynpro <> SapInfoList.LastOrDefault.ScreenNumber Or x.ParameterProgram <> SapInfoList.LastOrDefault.Program)
                                    If Not IsNothing(parameterNeeded) Then
                                        'search sapStateInfo.ParameterList for screenNumber
                                        ' A screen seen twice in the history sets the value again
                                        ' instead of adding it twice.
                                        For Each oldsap In SapInfoList
                                            For Each par In parameterNeeded
                                                If par.ParameterDynpro = oldsap.ScreenNumber AndAlso par.ParameterProgram = oldsap.Program Then
                                                    'write configuration for other screen
                                                    For Each parameter In oldsap.ParameterList
                                                        If parameter.ParameterName = par.ParameterName Then
                                                            'clean parameters and throw parameters for other scripts away
                                                            prepareHash(par.ParameterName) = parameter.ParameterValue
                                                            Exit For
                                                        End If
                                                    Next
                                                End If
                                            Next
                                        Next
                                    End If
                                End If

                                'write dynamic output path if set
                                If Not String.IsNullOrEmpty(script.PathToOutputFile) Then
                                    prepareHash.Add("PathToOutputFile", script.PathToOutputFile)
                                End If

                                'execute
                                script.ExecuteScript(script.PathToPowerShellScript, prepareHash, Nothing)
                                ' Only the first script of a matching command barcode runs. A
                                ' command barcode never reaches ProcessCompeleteScan below.
                                Exit Sub

                            Next
                            ' Reached only when the barcode matched but has no scripts. The
                            ' scanner gets the negative acknowledgement.
                            Invoke(CType(Sub()
                                             ListBox1.Items.Add("No PowerShell Script")
                                             ListBox1.SelectedIndex = ListBox1.Items.Count - 1
                                         End Sub, Action))

                            If scannerSetting.RS232Setting.hAckEnabled Then
                                port.Write(scannerSetting.RS232Setting.hAckFalse, 0, scannerSetting.RS232Setting.hAckFalse.Length)
                            End If
                            Exit Sub

                        End If

                    Next

                Next

                ' Input that matched no command barcode goes to the scanner's transactions. The
                ' positive acknowledgement is sent only when every report succeeded, and an empty
                ' report list counts as success.
                Dim execResult = scannerSetting.ProcessCompeleteScan(s, SapInfoList)
                Dim CompleteSuccess As Boolean = True

                For Each er As ExecuteReport In execResult
                    If Not er.Success Then CompleteSuccess = False
                    Dim errorMessage As String = er.CustomErrorMessage
                    Invoke(CType(Sub()
                                     ListBox1.Items.Add(errorMessage)
                                     ListBox1.SelectedIndex = ListBox1.Items.Count - 1
                                 End Sub, Action))
                Next

                If scannerSetting.RS232Setting.hAckEnabled Then
                    If CompleteSuccess Then
                        port.Write(scannerSetting.RS232Setting.hAckValid, 0, scannerSetting.RS232Setting.hAckValid.Length)
                    Else
                        port.Write(scannerSetting.RS232Setting.hAckFalse, 0, scannerSetting.RS232Setting.hAckFalse.Length)
                    End If
                End If
            End If
        Catch ex As Exception
            'Catch exceptions and display in MsgBox - can not be handled on the event handling thread
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' TopMost follows Auto-Focus so the window stays above other windows while it takes focus.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAutoFocus.CheckedChanged
        If CheckBoxAutoFocus.Checked = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
    End Sub

#End Region

    Public Function ProcessSOAPScan(pScan As String) As ExecuteReport
        For i = 0 To _scanners.Count - 1
            If _scanners(i).ScannerType = clsScanner.ScannerTypes.SOAP Then
                ' Only the first SOAP scanner and its first report are used. Returns Nothing when
                ' no SOAP scanner is configured.
                Return _scanners(i).ProcessCompeleteScan(pScan, SapInfoList)(0)
            End If
        Next
        Return Nothing
    End Function

#Region "Bluetooth Beacons"

    Private Sub BleReceiver_newBeaconNear(pBeaconsList As List(Of clsBeacon), pNewBeacon As clsBeacon) Handles BLEReceiver.newBeaconNear
        'Geht vormals verbundene Beacons aus der Liste raus.
        Dim filteredScanners As List(Of clsScanner) = _scanners.FindAll(Function(x) x.ScannerType = clsScanner.ScannerTypes.BLE)
        For Each scanner In filteredScanners
            For Each _activity In scanner.Activities
                For Each _blepoint In _activity.Blepoints
                    ' Each blepoint keeps its own copy of the beacons nearer than its distance, so
                    ' one blepoint's threshold does not prune the list for the next. With beacons
                    ' at 1.0, 2.5 and 4.0, a threshold of 3 keeps 1.0 and 2.5. A beacon exactly at
                    ' the threshold is left out too.
                    Dim nearBeacons = pBeaconsList.FindAll(Function(x) x.Distance < _blepoint.Distance)

                    'Wenn im Vorhandenen der Beacons der Punkt vorhanden ist und der Zeitpunkt eingehalten wurde, dann soll die powershell laufen.
                    If (nearBeacons.Any AndAlso _blepoint.Beacons.Any) AndAlso (IsBeaconListFit(nearBeacons, _blepoint.Beacons) AndAlso IsPeriodOfTimeOver(_activity.GUID, _blepoint)) Then
                        ' One licence unit is used per triggered blepoint, however many scripts it
                        ' has.
                        If Not Lizenz.Licensed Then
                            _bleCounter += 1
                            If _bleCounter > 100 Then
                                MsgBox("Test Licence: limit reached.")
                                Exit Sub
                            End If
                        End If
                        For Each script In _blepoint.PowershellScripts
                            ' Beacon scripts receive only the output path, no SAP screen values.
                            Dim _prepareHash = New Hashtable

                            'write dynamic output path if set
                            If Not String.IsNullOrEmpty(script.PathToOutputFile) Then
                                _prepareHash.Add("PathToOutputFile", script.PathToOutputFile)
                            End If

                            'execute
                            script.ExecuteScript(script.PathToPowerShellScript, _prepareHash, Nothing)
                        Next
                    End If
                Next
            Next
        Next

    End Sub

    ''' <summary>
    ''' True when every received beacon, matched on UUID, Major and Minor, is in the saved list.
    ''' Saved beacons that were not received do not matter. An empty received list also gives True,
    ''' which is why the caller tests Any first.
    ''' </summary>
    Private Function IsBeaconListFit(pBeaconsReceived As List(Of clsBeacon), pBeaconsSaved As List(Of clsBeacon)) As Boolean
        For Each _beacon In pBeaconsReceived
            If Not (pBeaconsSaved.Exists(Function(b) b.UUID = _beacon.UUID And b.Major = _beacon.Major And b.Minor = _beacon.Minor)) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Returns True at most once per activity and blepoint within PeriodOfTime seconds, and records
    ''' the event as it does. With PeriodOfTime 30, a hit at t=0 returns True and hits up to t=30s
    ''' return False. The next hit after that returns True again.
    ''' </summary>
    Private Function IsPeriodOfTimeOver(pActivityGuid As Guid, pBlepoint As clsBlePoint) As Boolean
        'Lösche alle Lebenszeiten, die bereits abgelaufen sind.
        blePointEventList.RemoveAll(Function(x) x.timestamp < DateTime.Now.AddSeconds(-x.periodOfTime))

        'Erstat Lebenszeit unseres Blepoint.
        Dim _blepointEventTimeStamp As New BlePointEventTimeStamp() With {
            .activityGuid = pActivityGuid,
            .blepointGuid = pBlepoint.GUID,
            .periodOfTime = pBlepoint.PeriodOfTime,
            .timestamp = DateTime.Now
        }

        'Check ob unser BlepointEventTimeStamp noch lebt.
        If blePointEventList.Any AndAlso blePointEventList.Exists(Function(x) x.activityGuid = _blepointEventTimeStamp.activityGuid And x.blepointGuid = _blepointEventTimeStamp.blepointGuid) Then
            Return False
        Else
            'Wenn unser Blepoint nicht existiert oder nicht mehr, dann füge es der Liste zu.
            blePointEventList.Add(_blepointEventTimeStamp)
            Return True
        End If
    End Function

    Private Sub StopWatcher()
        RemoveHandler BLEReceiver.watcher.Received, AddressOf BLEReceiver.OnAdvertisementReceived
        RemoveHandler BLEReceiver.watcher.Stopped, AddressOf BLEReceiver.OnAdvertisementWatcherStopped
        BLEReceiver.watcher.Stop()
    End Sub

    Private Sub StartWatcher()
        ' Routes watcher events to the receiver's own handlers before Start, so no advertisement
        ' arrives unhandled.
        AddHandler BLEReceiver.watcher.Received, AddressOf BLEReceiver.OnAdvertisementReceived
        AddHandler BLEReceiver.watcher.Stopped, AddressOf BLEReceiver.OnAdvertisementWatcherStopped
        BLEReceiver.watcher.Start()
    End Sub
#End Region

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Timer2 has no interval set, so it ticks at the default 100 ms and shows at most one
        ' result per tick.
        If _results.Count > 0 Then
            If Not IsNothing(_results(0).Message.Exception) Then
                MsgBox(_results(0).Message.Exception)
            Else
                ListBox1.Items.Add(_results(0).Message.CustomErrorMessage)
            End If
            SyncLock _results
                _results.RemoveAt(0)
            End SyncLock
        End If
    End Sub
End Class
