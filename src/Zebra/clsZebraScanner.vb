' Wraps the CoreScanner driver object: it opens the driver, builds a tree of `Scanner` objects
' from the topology XML the driver returns, and turns each barcode event into a validated
' `OnBarcodeScanned` event. Driver callbacks only queue scans into `scanCollection`. One
' background task started by the constructor takes them one at a time: it disables the sending
' scanner and its aim, validates and raises the event, sends accept or reject action codes back,
' then re-enables the scanner and aim. Scanner lookup by serial number goes through a dictionary
' shared by all instances, which every topology load clears and refills.
Imports System.Collections.Concurrent
Imports System.Threading
Imports System.Xml

Namespace Zebra
#Disable Warning IDE0130 ' Der Namespace entspricht nicht der Ordnerstruktur.

    Partial Public Class clsZebraScanner

#Enable Warning IDE0130 ' Der Namespace entspricht nicht der Ordnerstruktur.

        ''' <summary>
        ''' `e` is passed `ByRef` so a handler's change to `e.Success` is what `HandleSingleScan`
        ''' reads back and returns.
        ''' </summary>
        Public Delegate Sub BarcodeHandler(sender As clsZebraScanner, ByRef e As BarcodeEventArgs)

        ''' <summary>
        ''' One physical scanner node from the topology XML. `SubScanners` holds the `scanner` child
        ''' elements nested under it, so the objects form a tree.
        ''' </summary>
        Public Class Scanner
            Private Shared Function GetXmlAsObject(xml As String) As XmlDocument
                Dim doc As New XmlDocument()
                doc.LoadXml(xml)
                Return doc
            End Function

            ''' <summary>
            ''' Clears the shared `_ScannerLookup` before parsing, so after a reload only scanners
            ''' in the latest topology can be found by serial number. The returned list holds only
            ''' the direct children of `scanners`. Nested ones are reachable through `SubScanners`
            ''' and through the lookup.
            ''' </summary>
            Public Shared Function FromTopology(xml As String) As List(Of Scanner)
                _ScannerLookup.Clear()
                Dim scannerList As New List(Of Scanner)

                ' The path must exist exactly as `outArgs/arg-xml/scanners`. The `XmlNode` indexer
                ' yields `Nothing` for a missing element, so the chained access then throws
                ' `NullReferenceException`.
                Dim Scanners As XmlElement = GetXmlAsObject(xml)("outArgs")("arg-xml")("scanners")
                For Each node As XmlNode In Scanners.ChildNodes
                    scannerList.Add(FromXML(node))
                Next
                Return scannerList
            End Function

            ''' <summary>
            ''' Recursive: the node's own fields are read first, then each `scanner` child is parsed
            ''' the same way. Every level of the tree ends up registered in `_ScannerLookup`.
            ''' </summary>
            Private Shared Function FromXML(xmlNode As XmlNode) As Scanner
                Dim SN As String = xmlNode("serialnumber").InnerText.Trim()
                Dim MN As String = xmlNode("modelnumber").InnerText.Trim()
                Dim parsedID As Integer = 0
                ' A non-numeric `scannerID` aborts the whole `FromTopology` call. The lookup has
                ' already been cleared and is left partly filled.
                If Not Integer.TryParse(xmlNode("scannerID").InnerText.Trim(), parsedID) Then
                    Throw New ArgumentException("xmlNode does not contain a valid scannerID: " & xmlNode("scannerID").InnerText.Trim())
                End If
                Dim newScanner = New Scanner With {
                    .SerialNumber = SN,
                    .ModelNumber = MN,
                    .ScannerID = parsedID
                    }

                For Each xn As XmlNode In xmlNode.SelectNodes("scanner")
                    newScanner.SubScanners.Add(FromXML(xn))
                Next
                ' Duplicate serial numbers do not throw. The scanner parsed last replaces the
                ' earlier entry.
                _ScannerLookup.AddOrUpdate(SN, newScanner, Function(k, v) newScanner)
                Return newScanner
            End Function

            Public Property SubScanners As New List(Of Scanner)

            Public Property ScannerID As Integer

            Public Property SerialNumber As String

            Public Property ModelNumber As String

            ''' <summary>
            ''' Only a software flag checked by this class when scans arrive. Nothing in the shown
            ''' code sends it to the device.
            ''' </summary>
            Public Property Enabled As Boolean = True
        End Class

        ''' <summary>
        ''' Holds the time a driver callback was queued, its event type and the raw scan XML until
        ''' the background task processes it.
        ''' </summary>
        Private Class CustomScanEvent
            Public Sub New(Timestamp As DateTime, EventType As Short, ScanData As String)
                Me.Timestamp = Timestamp
                Me.EventType = EventType
                Me.ScanData = ScanData
            End Sub

            Public Timestamp As DateTime
            Public EventType As Short
            Public ScanData As String
        End Class

        ''' <summary>
        ''' Action codes sent in order, per scanner subtree, by `SendAccepted`. The list is public
        ''' and mutable, so callers can change the feedback.
        ''' </summary>
        Public ReadOnly AcceptedSequence As New List(Of Integer) From {
            0
        }

        ''' <summary>
        ''' Action codes sent in order by `SendRejected`. For example, the two entries lead to two
        ''' `SendAction` calls, each covering the scanner and all of its sub-scanners.
        ''' </summary>
        Public ReadOnly RejectedSequence As New List(Of Integer) From {
            6,
            62
            }

        Private ReadOnly ScannerController As CoreScanner.CCoreScanner
        Private _testMode As Boolean = False
        Private testModeLock As New Object()

        ' Lookup table for scanners by serial number
        Private Shared ReadOnly _ScannerLookup As New ConcurrentDictionary(Of String, Scanner)

        ' Collection to hold scanners
        Public ReadOnly Property TopLevelScanner As IReadOnlyList(Of Scanner)
            Get
                ' Wraps the live list rather than a copy. `RefreshScanners` clears and refills
                ' that same list, so a wrapper obtained earlier shows the new contents.
                Return _topLevelScanner.AsReadOnly()
            End Get
        End Property

        Public ReadOnly Property AllScanners As IReadOnlyList(Of Scanner)
            Get
                ' A snapshot copy of every registered scanner, nested ones included. Later
                ' topology reloads do not change it.
                Return _ScannerLookup.Values.ToList().AsReadOnly()
            End Get
        End Property

        ''' <summary>
        ''' Exposes the shared dictionary itself, so outside changes affect every instance's
        ''' lookups.
        ''' </summary>
        Public ReadOnly Property ScannerLookup As ConcurrentDictionary(Of String, Scanner)
            Get
                Return _ScannerLookup
            End Get
        End Property

        Public Property TestMode As Boolean
            Get
                ' Each flag gets its own lock because the background scan task reads it while
                ' other threads may set it.
                SyncLock Me.testModeLock
                    Return _testMode
                End SyncLock
            End Get
            Set(value As Boolean)
                SyncLock Me.testModeLock
                    _testMode = value
                End SyncLock
            End Set
        End Property

        ''' <summary>
        ''' Assigned once by the constructor. It must not be `Nothing` when `RefreshScanners` calls
        ''' `Clear`.
        ''' </summary>
        Private Property _topLevelScanner As List(Of Scanner)

        ' Event for barcode scanning
        Public Event OnBarcodeScanned As BarcodeHandler

        ''' <summary>
        ''' The default accepts every decoded label. If it is set to `Nothing`, `HandleSingleScan`
        ''' throws and the scan ends up rejected.
        ''' </summary>
        Public ValidationMethod As Func(Of String, Boolean) = Function(s)
                                                                  Return True
                                                              End Function

        Private scannerLock As New Object()

        ''' <summary>
        ''' A producer/consumer queue: driver callbacks add scans, and the single background task
        ''' takes them in arrival order.
        ''' </summary>
        Private scanCollection As New BlockingCollection(Of CustomScanEvent)()
        Private TokenSource As New CancellationTokenSource()
        ''' <summary>
        ''' The same token is passed to `Task.Run` and to `Take`, so `StopScanHandling` ends a wait
        ''' that is blocked on an empty queue.
        ''' </summary>
        Private CancellationToken As CancellationToken = TokenSource.Token

        Private hostAckLock As New Object()
        Private _hostAcknowledgement As Boolean = True

        ''' <summary>
        ''' When true, the scan loop drops any queued scan stamped earlier than the moment the
        ''' previous scan finished processing.
        ''' </summary>
        Public Property HostAcknowledgement As Boolean
            Get
                SyncLock Me.hostAckLock
                    Return _hostAcknowledgement
                End SyncLock
            End Get
            Set(value As Boolean)
                SyncLock Me.hostAckLock
                    _hostAcknowledgement = value
                End SyncLock
            End Set
        End Property

        Private promptOnErrorLock As New Object()
        Private _promptOnError As Boolean = True

        ''' <summary>
        ''' When true and `FormInput` is set, a failed scan also opens the rejection form on
        ''' `FormInput` before the scanner is re-enabled.
        ''' </summary>
        Public Property PromptOnError As Boolean
            Get
                SyncLock Me.promptOnErrorLock
                    Return _promptOnError
                End SyncLock
            End Get
            Set(value As Boolean)
                SyncLock Me.promptOnErrorLock
                    _promptOnError = value
                End SyncLock
            End Set
        End Property

        Private isInvokingLock As New Object()
        Private _IsInvoking As Boolean = False

        ''' <summary>
        ''' True only while the rejection form is being shown. During that time `OnBarcodeEvent`
        ''' checks `Enabled` before queuing.
        ''' </summary>
        Private Property IsInvoking As Boolean
            Get
                SyncLock Me.isInvokingLock
                    Return _IsInvoking
                End SyncLock
            End Get
            Set(value As Boolean)
                SyncLock Me.isInvokingLock
                    _IsInvoking = value
                End SyncLock
            End Set
        End Property

        Private formInputLock As New Object()
        Private _formInput As FormInput

        Public Property FormInput As FormInput
            Get
                SyncLock Me.formInputLock
                    Return _formInput
                End SyncLock
            End Get
            Set(value As FormInput)
                SyncLock Me.formInputLock
                    _formInput = value
                End SyncLock
            End Set
        End Property

        ''' <summary>
        ''' Passes the opcode and input XML to `ExecCommand` and returns its output XML. The status
        ''' code is only written to the console, so callers cannot see a failure.
        ''' </summary>
        Private Function CallScannerFunction(opCode As Integer, xmlIn As String, Optional scanner As Scanner = Nothing) As String
            Dim outXML As String = Nothing
            Dim status As Integer = 0

            ScannerController.ExecCommand(opCode, xmlIn, outXML, status)

            Console.WriteLine("opCode: " & opCode)
            Console.WriteLine("in: " & xmlIn)
            Console.WriteLine("out: " & outXML)
            Console.WriteLine("status: " & status)

            Return outXML
        End Function

        Private Function GetTopology() As String
            ' The returned XML is what `Scanner.FromTopology` parses.
            Return CallScannerFunction(5006, "<inArgs></inArgs>", Nothing)
        End Function

        ''' <summary>
        ''' Splits a combined flag value into its single members and passes them to the array
        ''' overload of `SubscribeEvents`.
        ''' </summary>
        Public Sub SubscribeEvents(events As ScannerEvent)
            Me.SubscribeEvents(DisassembleFlags(events))
        End Sub

        ''' <summary>
        ''' Rebuilds the tree from a fresh topology. Because `FromTopology` clears the shared
        ''' lookup, `Enabled` flags set earlier are lost: new objects default to `True`.
        ''' </summary>
        Public Sub RefreshScanners()
            ' Get top level scanners
            _topLevelScanner.Clear()
            _topLevelScanner.AddRange(Scanner.FromTopology(GetTopology()))
        End Sub

        ''' <summary>
        ''' Any plug-and-play event triggers a full reload, whatever `eventType` is.
        ''' </summary>
        Private Sub OnPNPEvent(eventType As Short, ByRef ppnpData As String)
            ' Get top level scanners
            RefreshScanners()
        End Sub

        Public Sub UnsubscribeEvents(events As ScannerEvent)
            Me.UnsubscribeEvents(DisassembleFlags(events))
        End Sub

        ''' <summary>
        ''' Collects every enum member whose bits are all set in `flag`. With members 1, 2 and 4, a
        ''' flag of 3 yields 1 and 2. A member valued 0 always matches.
        ''' </summary>
        Private Function DisassembleFlags(flag As ScannerEvent) As ScannerEvent()
            Dim result = New List(Of ScannerEvent)()

            For Each tmpFlag As ScannerEvent In [Enum].GetValues(GetType(ScannerEvent))
                If (flag And tmpFlag) = tmpFlag Then
                    result.Add(tmpFlag)
                End If
            Next

            Return result.ToArray()
        End Function

        ''' <summary>
        ''' Calls the driver's `GetScanners` with a 256-element type buffer. The out values stay
        ''' local to this method.
        ''' </summary>
        Private Sub GetScanner()
            Dim scannercount As Short = 0
            Dim scannerIDList As String = ""
            Dim scannerTypes(255) As Integer
            Dim numOfTypes As Integer = -1


            ScannerController.GetScanners(scannercount, scannerTypes, scannerIDList, numOfTypes)
        End Sub

        ''' <summary>
        ''' The order matters: open the driver, subscribe to plug-and-play events, read the topology
        ''' into `_topLevelScanner`, enable every registered scanner, and finally start the
        ''' background scan loop. A failed `Open` is only logged, and construction continues.
        ''' </summary>
        Public Sub New(scannerTypes As ScannerType(), Optional testMode As Boolean = False)
            Me.TestMode = testMode
            ScannerController = New CoreScanner.CCoreScannerClass()
            Dim intStatus As Integer = 0

            ' 1. Call Open API
            ' Open(appNum, scannertypes, numoftypes, status) , M: app number & should be 0. Otherwise open fails
            ScannerController.Open(0, Array.ConvertAll(scannerTypes, Function(typeValue) CShort(typeValue)), CShort(scannerTypes.Length), intStatus)
            ' Always subscribes to plug-and-play events, so topology changes trigger
            ' `RefreshScanners` through `OnPNPEvent`.
            Me.SubscribeEvents(ScannerEvent.SUBSCRIBE_PNP)

            GetScanner()

            If intStatus = 0 Then
                Console.WriteLine("CoreScanner API: Open Successful")
            Else
                Console.WriteLine("CoreScanner API: Open Failed")
            End If

            ' Get detailed topology and create scanner-list
            Dim topology = GetTopology()
            ' Also fills the shared `_ScannerLookup`, which `EnableAllScanner` then walks.
            _topLevelScanner = Scanner.FromTopology(topology)

            ' Enable ALL scanners
            Me.EnableAllScanner()

            ' handle scans in a background task
            System.Threading.Tasks.Task.Run(Sub() HandleScanEvents(CancellationToken), CancellationToken)
        End Sub

        Public Sub New(scannerTypes As List(Of ScannerType), Optional testMode As Boolean = False)
            Me.New(scannerTypes.ToArray(), testMode)
        End Sub

        ''' <summary>
        ''' Called with no arguments, this opens the driver for `ScannerType.All`.
        ''' </summary>
        Public Sub New(Optional scannerType As ScannerType = ScannerType.All, Optional testMode As Boolean = False)
            Me.New({scannerType}, testMode)
        End Sub

        Public Sub New(testMode As Boolean)
            Me.New({ScannerType.All}, testMode)
        End Sub

        Private Shared Function GetXmlAsObject(xml As String) As XmlDocument
            Dim doc As New XmlDocument()
            doc.LoadXml(xml)
            Return doc
        End Function

        ''' <summary>
        ''' Cancels the token. The loop's `Take` throws `OperationCanceledException`, which
        ''' `HandleScanEvents` catches and logs. Any exception from `Cancel` itself is swallowed.
        ''' </summary>
        Public Sub StopScanHandling()
            Try
                TokenSource.Cancel()
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Sends one action code to the scanner, then recursively to each sub-scanner. `SyncLock`
        ''' can be re-entered by the same thread, so the recursion does not block on `scannerLock`.
        ''' </summary>
        Public Sub SendAction(serialnumber As String, action As Integer)
            SyncLock Me.scannerLock
                ' An unknown serial number makes the dictionary indexer throw
                ' `KeyNotFoundException`.
                Dim targetScanner = _ScannerLookup(serialnumber)
                Dim inXML As String = String.Format("<inArgs><scannerID>{0}</scannerID><cmdArgs><arg-int>{1}</arg-int></cmdArgs></inArgs>", targetScanner.ScannerID, action)
                CallScannerFunction(6000, inXML, targetScanner)
                For Each subScanner In targetScanner.SubScanners
                    SendAction(subScanner.SerialNumber, action)
                Next
            End SyncLock
        End Sub

        Public Sub SendAccepted(serialnumber As String)
            For Each tmp In AcceptedSequence
                SendAction(serialnumber, tmp)
            Next
        End Sub

        ''' <summary>
        ''' `silent` does not affect which codes are sent.
        ''' </summary>
        Public Sub SendRejected(serialnumber As String, Optional silent As Boolean = False)
            For Each tmp In RejectedSequence
                SendAction(serialnumber, tmp)
            Next
        End Sub

        Public Sub DisableScanner(serialnumber As String, Optional disableChildren As Boolean = True)
            Me.DisableScanner(_ScannerLookup(serialnumber), disableChildren)
        End Sub

        ''' <summary>
        ''' Recurses through the whole subtree by default. Pass `False` to change only this node.
        ''' </summary>
        Public Sub DisableScanner(scanner As Scanner, Optional disableChildren As Boolean = True)
            scanner.Enabled = False
            If disableChildren Then scanner.SubScanners.ForEach(Sub(s) DisableScanner(s, True))
        End Sub

        Public Sub EnableScanner(serialnumber As String, Optional enableChildren As Boolean = True)
            Me.EnableScanner(_ScannerLookup(serialnumber), enableChildren)
        End Sub

        Public Sub EnableScanner(scanner As Scanner, Optional enableChildren As Boolean = True)
            scanner.Enabled = True
            If enableChildren Then scanner.SubScanners.ForEach(Sub(s) EnableScanner(s, True))
        End Sub

        ''' <summary>
        ''' `Select` is lazy, so each `CInt` runs during the loop. For "1,x,2", action 1 is sent and
        ''' then the method returns `False` without sending 2.
        ''' </summary>
        Public Function SendActionString(serialnumber As String, actionString As String) As Boolean
            Try
                Dim actions As IEnumerable(Of Integer)
                actions = actionString.Split(",").Select(
                    Function(i As String) CInt(i))
                For Each action In actions
                    SendAction(serialnumber, action)
                Next

                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Function IsScannerEnabled(serialnumber As String) As Boolean
            Return IsScannerEnabled(_ScannerLookup(serialnumber))
        End Function

        Public Function IsScannerEnabled(scanner As Scanner) As Boolean
            Return scanner.Enabled
        End Function

        Private Sub DisableAim(serialnumber As String)
            Dim targetScanner As Scanner = _ScannerLookup(serialnumber)
            DisableAim(targetScanner)
        End Sub

        ''' <summary>
        ''' Sends opcode 2002 to this scanner and then to every sub-scanner. `EnableAim` mirrors it
        ''' with 2003.
        ''' </summary>
        Private Sub DisableAim(tmpScanner As Scanner)
#Disable Warning IDE1006 ' Benennungsstile
            CallScannerFunction(2002, String.Format("<inArgs><scannerID>{0}</scannerID></inArgs>", tmpScanner.ScannerID), Nothing)
#Enable Warning IDE1006 ' Benennungsstile
            For Each tmp In tmpScanner.SubScanners
                Me.DisableAim(tmp)
            Next

        End Sub

        Private Sub EnableAim(serialnumber As String)
            Dim targetScanner As Scanner = _ScannerLookup(serialnumber)
            EnableAim(targetScanner)
        End Sub

        Private Sub EnableAim(tmpScanner As Scanner)
#Disable Warning IDE1006 ' Benennungsstile
            CallScannerFunction(2003, String.Format("<inArgs><scannerID>{0}</scannerID></inArgs>", tmpScanner.ScannerID), Nothing)
#Enable Warning IDE1006 ' Benennungsstile
            For Each tmp In tmpScanner.SubScanners
                Me.EnableAim(tmp)
            Next
        End Sub

        ''' <summary>
        ''' Children are disabled both by the recursion and again as their own lookup entries.
        ''' Setting the flag twice has no further effect.
        ''' </summary>
        Public Sub DisableAllScanner()
            For Each item As Scanner In _ScannerLookup.Values
                Me.DisableScanner(item.SerialNumber)
            Next
        End Sub

        ''' <summary>
        ''' Passes `False` for the children because nested scanners are already separate entries in
        ''' the lookup.
        ''' </summary>
        Public Sub EnableAllScanner()
            For Each item As Scanner In _ScannerLookup.Values
                Me.EnableScanner(item.SerialNumber, False)
            Next
        End Sub

        ''' <summary>
        ''' Runs on the background task for the object's lifetime. Scans are handled strictly one at
        ''' a time, so feedback and re-enabling for one scan finish before the next is taken.
        ''' </summary>
        Private Sub HandleScanEvents(token As CancellationToken)
            Dim lastScan As DateTime = DateTime.MinValue

            Try
                While Not token.IsCancellationRequested
                    ' Blocks until a scan is queued or the token is cancelled.
                    Dim scan As CustomScanEvent = scanCollection.Take(token)

                    ' For example, if scan A finished processing at 10:00:02, a scan queued at
                    ' 10:00:01 during that time is discarded with no feedback sent.
                    If Me.HostAcknowledgement AndAlso scan.Timestamp < lastScan Then
                        Console.WriteLine($"Scan from {scan.Timestamp} got rejected because the last scan was processed at {lastScan}")
                        Continue While
                    End If

                    ' The serial number comes from `arg-xml/scandata`. Malformed XML throws here,
                    ' which ends the whole loop in the generic catch.
                    Dim serialnumber As String = GetXmlAsObject(scan.ScanData)("outArgs")("arg-xml")("scandata")("serialnumber").InnerText.Trim()

                    ' The scanner was disabled after the scan was queued, for example by a caller,
                    ' so reject-feedback is sent and the scan is skipped.
                    If Not Me.IsScannerEnabled(serialnumber) Then
                        ' This should not happen ...
                        Me.SendRejected(serialnumber, False)
                        Console.WriteLine($"Scanner {serialnumber} is not enabled. Scan will be ignored.")
                        Continue While
                    End If

                    ' Disable this scaned to make sure it doesnt get invoked for the next scan
                    ' Makes sure, that we get our data and that it doesn't mess with the UI Thread
                    Me.DisableAim(serialnumber)
                    ' Only the scanning node is disabled. Its sub-scanners keep their state.
                    Me.DisableScanner(serialnumber, False)

                    Dim result As Boolean = False
                    ' Any exception from validation or from an event handler leaves `result`
                    ' `False`, so the scan is treated as rejected.
                    Try
                        result = Me.HandleSingleScan(scan)
                    Catch ex As Exception

                    End Try


                    ' In test mode no accept or reject actions are sent to the device. The scanner
                    ' is still re-enabled below.
                    If Not Me.TestMode Then
                        If Me.PromptOnError AndAlso Not IsNothing(Me.FormInput) Then
                            If result Then
                                Me.SendAccepted(serialnumber)
                            Else
                                Me.SendRejected(serialnumber, False)
                                ' While the form is open, `OnBarcodeEvent` checks `Enabled` before
                                ' queuing. The current scanner is still disabled here, so its new
                                ' scans are rejected, while other enabled scanners keep queuing.
                                Me.IsInvoking = True
                                Me.FormInput.Invoke(New FormInput.DisplayRejectedForm_delegate(AddressOf Me.FormInput.DisplayRejectedForm), Me, serialnumber)
                                Me.IsInvoking = False
                                ' After the form returns, the accept sequence is also sent, so the
                                ' device gets reject-feedback followed by accept-feedback.
                                Me.SendAccepted(serialnumber)
                            End If
                        Else
                            If result Then
                                Me.SendAccepted(serialnumber)
                            Else
                                Me.SendRejected(serialnumber, False)
                            End If
                        End If
                    End If

                    Me.EnableScanner(serialnumber, False)
                    ' Re-enabling comes before the timestamp update. Scans queued up to that
                    ' update count as older than `lastScan`.
                    Me.EnableAim(serialnumber)


                    ' Set the time of the last processed scan
                    lastScan = DateTime.Now
                End While
            Catch ex As OperationCanceledException
                ' The normal exit path after `StopScanHandling`.
                Console.WriteLine("Scan Handling canceled")
                Console.WriteLine(ex.Message)
            Catch ex As Exception
                Console.WriteLine("Scan Handling crashed")
                Console.WriteLine(ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Parses the scan XML, decodes the label, runs `ValidationMethod`, and only for labels
        ''' that pass raises `OnBarcodeScanned`. The result is the handler's `Success` value, or
        ''' `False` if validation fails.
        ''' </summary>
        Private Function HandleSingleScan(scan As CustomScanEvent) As Boolean
            Dim outXML As XmlDocument = GetXmlAsObject(scan.ScanData)
            Dim scannerID As String = outXML("outArgs")("scannerID").InnerText.Trim()
            Dim scanData As XmlElement = outXML("outArgs")("arg-xml")("scandata")
            ' `datatype` must be an integer. Other text makes `CInt` throw, and the scan counts as
            ' rejected.
            Dim dataType As String = ZebraScannerModule.GetSymbology(CInt(scanData("datatype").InnerText.Trim()))
            Dim dataLabel As String = scanData("datalabel").InnerText.Trim()
            Dim serialnumber As String = scanData("serialnumber").InnerText.Trim()

            ' Convert DataLabel from 0x01 0x02 -> 012
            Dim parts = dataLabel.Split(" ")
            ' Each space-separated hex token becomes one character. For example, "0x31 0x32" gives
            ' "12". A token outside 0–FF makes `Byte.Parse` throw.
            Dim result = parts.Aggregate(String.Empty, Function(curr, [next]) curr & ChrW(Byte.Parse([next].Replace("0x", ""), Globalization.NumberStyles.HexNumber)))

            ' Validate the data via the assigned validation method.
            If Me.ValidationMethod Is Nothing Then Throw New InvalidOperationException("No Validation Method provided.")

            ' Handlers run synchronously on the background task. `args.Success` is read after all
            ' of them have returned.
            If Me.ValidationMethod(result) Then
                Dim args As New BarcodeEventArgs() With {
                    .EventType = scan.EventType,
                    .DataType = dataType,
                    .ScannerSerialNumber = serialnumber,
                    .ScanData = scan.ScanData,
                    .DataLabel = result
                    }

                ' Raise the event
                RaiseEvent OnBarcodeScanned(Me, args)


                ' Return the result of the Handler: success/failure => answer will be sent via the handler
                Return args.Success
            End If

            ' if the validation fails -> return false to reject this scan.
            Return False
        End Function

        ''' <summary>
        ''' Only queues the scan, so the driver callback returns quickly. The actual handling
        ''' happens in `HandleScanEvents`.
        ''' </summary>
        Private Sub OnBarcodeEvent(eventType As Short, ByRef pscanData As String)
            ' While the rejection form is showing, scans from disabled scanners get
            ' reject-feedback right away instead of being queued.
            If Me.IsInvoking Then
                Dim serialnumber As String = GetXmlAsObject(pscanData)("outArgs")("arg-xml")("scandata")("serialnumber").InnerText.Trim()
                If Me.IsScannerEnabled(serialnumber) Then
                    scanCollection.Add(New CustomScanEvent(DateTime.Now, eventType, pscanData))
                Else
                    Me.SendRejected(serialnumber, False)
                    Console.WriteLine($"Scanner {serialnumber} is not enabled. Scan will be ignored.")
                End If
                Return
            End If

            ' Outside the form, every scan is queued. The enabled check then happens later, in the
            ' loop.
            scanCollection.Add(New CustomScanEvent(DateTime.Now, eventType, pscanData))
        End Sub

        Public Sub Close()
            Finalize()
        End Sub
    End Class

End Namespace
