Imports System.Reflection
Imports System.ServiceModel.Description
''' <summary>
''' Holds process-wide state and helpers that the rest of the program reads directly: a cache of Sap
''' connections reused for equal configs, a WCF ServiceHost that serves DataService with HTTP
''' metadata, a list of saved scans, lazily loaded settings and config parameters from XML storage,
''' file logging, error display and placeholder substitution for input strings. Settings and
''' ConfigParameters load on first access and are kept in module fields. CPread and its typed
''' variants are the common path for configuration, so RunSoapServer, the logging switch and _LOG_CP
''' all depend on ConfigParameters. SOAP scans arrive through ReceiveScan, which hands them to
''' captureForm when one is set.
''' </summary>
Module GlobalModule
    ''' <summary>
    ''' Nothing until the Settings getter first runs or the setter assigns a value.
    ''' </summary>
    Dim _loadedSettings As clsSettings
    ''' <summary>
    ''' Stays Nothing while no parameters are stored, so every ConfigParameters read tries LoadAll
    ''' again until some exist.
    ''' </summary>
    Dim _loadedConfigParameters As List(Of clsConfigParameter)
    ''' <summary>
    ''' Shared cache behind GetConnection: callers asking with equal configs get the same Sap
    ''' instance. CleanupConnections empties it.
    ''' </summary>
    Private _sapConnections As New List(Of Sap)


    ''' <summary>
    ''' While Nothing, ReceiveScan answers every scan with a failure report.
    ''' </summary>
    Public captureForm As FormInput = Nothing
#Region " SAP Connections "
    ''' <summary>
    ''' Returns a SAP Connection for a defined Sap Config. Either a new or an existing connection.
    ''' </summary>
    ''' <param name="pSapConfig">Defined SAP Config to connect or an existing one</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property GetConnection(pSapConfig As Sap.SapConfig) As Sap
        Get
            ' Try to find a connection first
            Dim idx As Integer = -1
            ' Linear search; the first cached connection whose config counts as equal is used.
            For i As Integer = 0 To _sapConnections.Count - 1
                If Sap.SapConfig.CheckForEqualConnection(_sapConnections(i).Config, pSapConfig) Then
                    idx = i
                    Exit For
                End If
            Next
            ' A cached instance is returned as stored, without checking IsConnected here.
            If idx > -1 Then Return _sapConnections(idx)
            ' Connect runs before the instance is cached, so if it throws, nothing is added to the
            ' list.
            Dim aSap = New Sap()
            aSap.Connect(pSapConfig)
            _sapConnections.Add(aSap)
            Return aSap
        End Get
    End Property
    Public Sub CleanupConnections()
        ' Walks backwards so RemoveAt never shifts an index the loop has not visited yet.
        For i As Integer = _sapConnections.Count - 1 To 0 Step -1
            If _sapConnections(i).IsConnected Then _sapConnections(i).Disconnect()
            _sapConnections.RemoveAt(i)
        Next
    End Sub
#End Region

#Region "SoapServer"

    Private WithEvents _soapServer As ServiceModel.ServiceHost
    Public ReadOnly Property SoapServer As ServiceModel.ServiceHost
        Get
            Return _soapServer
        End Get
    End Property
    Public Sub RunSoapServer()
        Try
            ' Prevents a second host while one is Opened. A host that exists but is closed or
            ' faulted is replaced by a new one.
            If Not GlobalModule.IsSoapServerRunning Then
                ' The base address comes from the SOAP_BASE_ADRESS parameter, with a localhost
                ' default when it is not stored.
                Dim baseAddress = CPread("SOAP_BASE_ADRESS", "http://localhost:6525/DataService")
                Dim baseUri = New Uri(baseAddress)
                _soapServer = New ServiceModel.ServiceHost(GetType(DataService), baseUri)
                Dim metadataBehavior = New ServiceMetadataBehavior()
                ' Lets clients fetch the service metadata with an HTTP GET on the base address.
                metadataBehavior.HttpGetEnabled = True
                ' Late bound: Mono's MetadataExporter has no PolicyVersion.
                If GetType(MetadataExporter).GetProperty("PolicyVersion") IsNot Nothing Then CObj(metadataBehavior.MetadataExporter).PolicyVersion = PolicyVersion.Policy15

                ' The behavior has to be in the description before Open. Open builds the runtime
                ' from the description at that point.
                _soapServer.Description.Behaviors.Add(metadataBehavior)
                _soapServer.Open()
            End If

        Catch ex As Exception
            ' Any failure, such as lacking the right to listen on the HTTP address, shows a
            ' message box instead of throwing.
            MsgBox(ex.Message & vbNewLine & "Start scanTX as admin")
        End Try
    End Sub
    Public Sub StopSoapServer()
        ' Close runs only in the Opened state. In any other state, including no host at all,
        ' nothing happens.
        If IsSoapServerRunning Then _soapServer.Close()
    End Sub
    Public Function GetURIs() As String
        Dim uri As String = ""
        Try
            ' If no host was ever created, the null access is caught and "none" is returned.
            ' Otherwise each endpoint address is followed by a line naming the parameter to
            ' change.
            For Each element As ServiceModel.Description.ServiceEndpoint In _soapServer.Description.Endpoints
                uri = uri & element.Address.ToString & vbNewLine & "See parameter SOAP_BASE_ADRESS"
            Next
        Catch
            uri = "none"
        End Try
        Return uri
    End Function
    Public ReadOnly Property IsSoapServerRunning As Boolean
        Get
            If Not IsNothing(SoapServer) Then
                ' Only Opened counts as running. Created, Opening, Closing, Closed and Faulted all
                ' report False.
                Return _soapServer.State = ServiceModel.CommunicationState.Opened
            Else
                Return False
            End If

        End Get
    End Property
    ''' <summary>
    ''' Removes scans strictly older than pTimeStamp. For example, with pTimeStamp 10:00:05 a scan
    ''' at 10:00:00 gives 5 seconds and is removed, while one at exactly 10:00:05 gives 0 and stays.
    ''' </summary>
    Public Sub ClearBefore(pTimeStamp As DateTime)
        For i As Integer = _savedScans.Count - 1 To 0 Step -1
            If pTimeStamp.Subtract(_savedScans(i).TimeStamp).TotalSeconds > 0 Then
                _savedScans.RemoveAt(i)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Drains the list: each scan is copied into the result and then removed, so a second call
    ''' returns only scans stored since.
    ''' </summary>
    Public Function GetSavedScans() As List(Of Scan)
        Dim allResults As New List(Of Scan)
        For i As Integer = _savedScans.Count - 1 To 0 Step -1
            Dim newResult As New Scan
            newResult.Sender = _savedScans(i).Sender
            newResult.mx = _savedScans(i).mx
            newResult.TimeStamp = _savedScans(i).TimeStamp
            ' Every returned copy is marked SOAP, whatever type the stored scan carried.
            newResult.ScannerType = clsScanner.ScannerTypes.SOAP
            allResults.Add(newResult)
            _savedScans.RemoveAt(i)
        Next
        ' The loop added the last index first, so reversing returns the scans in the order they
        ' were stored.
        allResults.Reverse()
        Return allResults
    End Function
    Private _savedScans As New List(Of Scan)
    ''' <summary>
    ''' Without a capture window, a SOAP scanner or a report, the answer is a failure report.
    ''' </summary>
    Public Function ReceiveScan(pResult As Scan) As ExecuteReport
        ' Stays Nothing when there is no capture form or when ProcessSOAPScan itself returns
        ' Nothing. Both cases end in the failure report below.
        Dim report As ExecuteReport = Nothing
        If Not IsNothing(captureForm) Then
            report = captureForm.ProcessSOAPScan(pResult.mx)
        End If
        ' The two-argument If returns report unless it is Nothing.
        Return If(report, New ExecuteReport(False, ExecuteReport.ExecuteErrorType.WebServiceExecuteFailure, ExecuteReport.ErrorType2.ErrorM, "No capture window with a SOAP scanner took the scan"))
    End Function
    ''' <summary>
    ''' A structure, so assigning or adding a Scan copies its fields rather than sharing them.
    ''' </summary>
    Public Structure Scan
        Public Sender As String
        Public mx As String
        Public TimeStamp As DateTime
        Public ScannerType As clsScanner.ScannerTypes
    End Structure
    Public Structure ScanResult
        Public Scan As Scan
        Public TimeStamp As DateTime
        Public Message As ExecuteReport
    End Structure
    ''' <summary>
    ''' Set from CPreadBool while the module initialises. The ConfigParameters getter can later
    ''' switch it on, but nothing here switches it off.
    ''' </summary>
    Private _LOG_CP As Boolean = CPreadBool("LOG_CP", False)
#End Region

#Region "Settings"
    Public Property Settings As clsSettings
        Get
            ' Loads lazily: the first stored clsSettings is used. If none is stored, a default one
            ' is created and saved at once, so the next start finds it.
            If IsNothing(_loadedSettings) Then
                Dim all = XmlObject(Of clsSettings).LoadAll()
                If all.Count > 0 Then
                    _loadedSettings = all(0)
                Else
                    _loadedSettings = New clsSettings
                    XmlObject(Of clsSettings).Save(_loadedSettings)
                End If
            End If
            Return _loadedSettings
        End Get
        Set(value As clsSettings)
            _loadedSettings = value
        End Set
    End Property
#End Region

#Region "ConfigParameters"
    ''' <summary>
    ''' Returns Nothing while no parameters are stored. Callers must handle that, as CPread does.
    ''' </summary>
    Public ReadOnly Property ConfigParameters As List(Of clsConfigParameter)
        Get
            If IsNothing(_loadedConfigParameters) Then
                Dim all = XmlObject(Of clsConfigParameter).LoadAll()
                If all.Count > 0 Then
                    _loadedConfigParameters = all
                    Dim lclCPLOG = all.Find(Function(x)
                                                Return x.ParameterName = "LOG_CP"
                                            End Function)
                    If Not IsNothing(lclCPLOG) Then
                        ' Only the exact upper-case values X, YES and ON enable parameter logging.
                        ' For example, "yes" leaves it off.
                        If lclCPLOG.ParameterValue = "X" Then _LOG_CP = True
                        If lclCPLOG.ParameterValue = "YES" Then _LOG_CP = True
                        If lclCPLOG.ParameterValue = "ON" Then _LOG_CP = True
                    End If
                Else
                    Return Nothing
                End If
            End If
            Return _loadedConfigParameters
        End Get
    End Property
    Public Function CPread(CPName As String, Optional DefaultValue As String = "") As String
        Dim lclCpName As String = CPName
        ' With no parameters at all, the default is returned and no log entry is written.
        If IsNothing(ConfigParameters) Then Return DefaultValue
        ' Find returns the first parameter whose name matches exactly, case included.
        Dim lclCP As clsConfigParameter = ConfigParameters.Find(Function(x)
                                                                    Return x.ParameterName = lclCpName
                                                                End Function)
        If IsNothing(lclCP) Then
            ' APPLOG is skipped because Log reads APPLOG through CPread. Logging that read would
            ' call Log again and recurse without end.
            If _LOG_CP And Not lclCpName = "APPLOG" Then Log("CP read: " & lclCpName & " not found! Use default " & DefaultValue)
            Return DefaultValue
        Else
            If _LOG_CP And Not lclCpName = "APPLOG" Then Log("CP read: " & lclCpName & " and value found: " & lclCP.ParameterValue)
            Return lclCP.ParameterValue
        End If
    End Function
    Public Function CPreadInt(CPName As String, Optional DefaultValue As Integer = 0) As Integer
        Dim val As Integer
        ' The integer default goes to CPread as text. A stored "12" gives 12, while "12a" or an
        ' empty value gives DefaultValue.
        If Integer.TryParse(CPread(CPName, DefaultValue), val) Then Return val Else Return DefaultValue
    End Function
    Public Function CPreadBool(CPName As String, Optional DefaultValue As Boolean = False) As Boolean
        ' A True default is passed on as "X", so a missing parameter keeps its default. Only exact
        ' "X", "TRUE" and "YES" give True; unlike the LOG_CP check, "ON" or "true" give False
        ' here.
        Dim val As String = CPread(CPName, If(DefaultValue, "X", ""))
        If val = "X" Then Return True
        If val = "TRUE" Then Return True
        If val = "YES" Then Return True
        Return False
    End Function
#End Region

#Region "Logging"
    ''' <summary>
    ''' The message box comes first. The entry is written only when APPLOG is enabled.
    ''' </summary>
    Public Sub MLog(mes As Exception, Optional id As String = "")
        Dim lclmes = mes.Message
        MsgBox(lclmes)
        Log(mes, id)
    End Sub
    Public Sub Log(mes As Exception, Optional id As String = "")
        ' Logging stays off unless the APPLOG parameter is X, TRUE or YES.
        If Not CPreadBool("APPLOG", False) Then Exit Sub
        ' With AutoFlush on, each entry reaches the log file immediately rather than when a buffer
        ' fills.
        My.Application.Log.DefaultFileLogWriter.AutoFlush = True
        My.Application.Log.WriteException(mes, TraceEventType.Error, id)
    End Sub
    Public Sub Log(message As String)
        If Not CPreadBool("APPLOG", False) Then Exit Sub
        My.Application.Log.DefaultFileLogWriter.AutoFlush = True
        ' Each entry is prefixed with Now in the current culture's format.
        My.Application.Log.WriteEntry(Now & ":" & message)
    End Sub
#End Region

#Region "Error"
    Public Enum DisplayType As Integer
        InCaptureForm = 0
        MessageBox = 1
    End Enum
    ''' <summary>
    ''' Collects messages for the capture form to show. Nothing in this module removes entries.
    ''' </summary>
    Public Property CaptureFormExceptionStrings As List(Of String) = New List(Of String)
    ' Methode zur Anzeige der Exception
    Public Function DisplayException(pException As Exception, pDisplayType As DisplayType) As Boolean
        Beep()
        Dim errors As String = pException.Message
        Dim source As String = pException.Source
        ' Any other pDisplayType value shows nothing, but the beeps still sound and True is still
        ' returned.
        Select Case pDisplayType
            Case DisplayType.InCaptureForm
                CaptureFormExceptionStrings.Add("An error occurred. Message: " & errors & ", Source: " & source)
                Exit Select
            Case DisplayType.MessageBox
                MsgBox("An error occurred. Message: " & errors & ", Source: " & source)
                Exit Select
        End Select
        Beep()
        Return True
    End Function
#End Region

    ''' <summary>
    ''' Maps integer codes to action names. It is declared without a type, so the field is Object
    ''' and every use of it is late bound.
    ''' </summary>
    Public StateDictionary = New Dictionary(Of Integer, String) From {{0, "None"}, {1, "Set"}, {2, "Get"}, {3, "Click"}, {4, "Enter"}, {5, "Submit"}, {6, "Go"}, {7, "Refresh"}, {8, "Pause"}, {9, "Stop"}, {10, "Equals"}}

#Region "format string"
    ''' <summary>
    ''' Puts the characters SendKeys reads as keys or groups (+ ^ % ~ ( ) { } [ ]) in braces, so
    ''' SendKeys types the text as it came: "A+b" gives "A{+}b".
    ''' </summary>
    Public Function SendKeysLiteral(pText As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(pText, "[+^%~(){}\[\]]", "{$0}")
    End Function

    'alter Form Input parameter hadling
    Public Function InsertDynamicValue2(iValue As String, iToChange As String, Optional pOffset As Integer = 0, Optional pLength As Integer = -1, Optional parameters As List(Of clsParameter) = Nothing) As String
        ' Any exception, such as a bad pattern, a match index out of range, a non-numeric index or
        ' a Nothing parameter list reached by a %MEM: token, makes the result "********".
        Try
            Dim res As String = iToChange
            ' A length below 1 means the rest of the value. For example, "ABC123" with offset 3
            ' gives length 3 and scanValue "123".
            If pLength < 1 Then pLength = iValue.Length - pOffset
            ' substr clamps, so an offset or length past the end shortens the value instead of
            ' throwing.
            Dim scanValue As String = substr(iValue, pOffset, pLength)
            res = res.Replace("%VALUE%", scanValue)
            res = res.Replace("%SCAN:VALUE%", scanValue)

            ' Time and date are taken from Now at each call, using fixed formats that do not
            ' depend on the culture.
            res = res.Replace("%TIME%", Now.ToString("HH:mm:ss"))
            res = res.Replace("%DATE%", Now.ToString("dd.MM.yyyy"))
            res = res.Replace("%SDATE%", Now.ToString("yyyyMMdd"))


            ''get memory parameter value %MEM:VALUE: and %
            Dim indexPointer = InStr(res, "%MEM:VALUE:")
            ' The search for the closing % starts 12 characters on, just past the 11-character
            ' prefix and a one-character name.
            Dim indexPointerSecond = InStr(12 + indexPointer, res, "%")

            Dim memoryParameterName As String
            If indexPointer > 0 And indexPointerSecond - indexPointer > 11 Then
                memoryParameterName = substr(res, 10 + indexPointer, indexPointerSecond - indexPointer - 11)
                Dim parameterValue As String = ""
                ' The last parameter with the name wins. With no match the token is replaced by an
                ' empty string.
                For Each item As clsParameter In parameters
                    If item.ParameterName = memoryParameterName Then
                        parameterValue = item.ParameterValue
                    End If
                Next
                ' Only the first token's name is read, but Replace swaps every copy of that exact
                ' token. In the trace, this is substr(res, 1, 13), which is "%MEM:VALUE:A%".
                res = res.Replace(substr(res, indexPointer - 1, indexPointerSecond - indexPointer + 1), parameterValue)
            End If

#Region "%SCAN:REGEX%"
            ' Form "%SCAN:REGEX%pattern%REGEX%", where the first match of pattern in scanValue
            ' replaces the whole token, or empty text if nothing matches. Trace: with the token at
            ' 1 and pattern "\d+", the closing marker is at 16, the pattern is substr(res, 12, 3),
            ' and the replaced span is 22 characters long.
            indexPointer = InStr(res, "%SCAN:REGEX%")
            indexPointerSecond = InStr(13 + indexPointer, res, "%REGEX%")
            If indexPointer > 0 And indexPointerSecond - indexPointer > 12 Then
                Dim regexExpression As String
                Dim replaceString As String
                regexExpression = substr(res, indexPointer + 11, indexPointerSecond - (indexPointer + 12))
                replaceString = substr(res, indexPointer - 1, indexPointerSecond - indexPointer + 7)
                Dim aMatch As String = Text.RegularExpressions.Regex.Match(scanValue, regexExpression).Value
                res = res.Replace(replaceString, aMatch)
            End If
#End Region

#Region "%SCAN:REEGX:i%"
            Dim indexPointerThird As Integer
            ' Form "%SCAN:REGEX:n%pattern%REGEX%", where n picks the zero-based nth match. Trace:
            ' "%SCAN:REGEX:1%\d+%REGEX%" gives indexPointerThird 14, n "1", pattern "\d+", and the
            ' second match of \d+ in scanValue.
            indexPointer = InStr(res, "%SCAN:REGEX:")
            indexPointerSecond = InStr(13 + indexPointer, res, "%REGEX%")
            indexPointerThird = InStr(13 + indexPointer, res, "%")
            If indexPointer > 0 And indexPointerSecond - indexPointer > 14 Then
                Dim FdNumInString As Integer
                Dim regexExpression As String
                Dim replaceString As String
                ' The text of n is converted implicitly to Integer. Non-numeric text throws and
                ' ends in "********".
                FdNumInString = substr(res, indexPointer + 11, indexPointerThird - (indexPointer + 12))
                regexExpression = substr(res, indexPointerThird, indexPointerSecond - (indexPointerThird + 1))
                replaceString = substr(res, indexPointer - 1, indexPointerSecond - indexPointer + 7)

                Dim tRegEx As Text.RegularExpressions.Regex
                tRegEx = New Text.RegularExpressions.Regex(regexExpression)
                ' An n at or beyond the number of matches throws, so the result becomes
                ' "********".
                Dim aMatch As String = tRegEx.Matches(scanValue)(FdNumInString).Value
                res = res.Replace(replaceString, aMatch)
            End If
#End Region

            ' Form "%MEM:REGEX:name:pattern%REGEX%", where the pattern runs on the named
            ' parameter's value instead of the scan. Trace: "%MEM:REGEX:P:\d%REGEX%" gives a colon
            ' at 13, name "P", pattern "\d" and a 22-character token.
            indexPointer = InStr(res, "%MEM:REGEX:")
            indexPointerSecond = InStr(12 + indexPointer, res, "%REGEX%")
            Dim indexPointerFromThirdColon As Integer = InStr(12 + indexPointer, res, ":")
            If indexPointer > 0 And indexPointerSecond - indexPointer > 12 Then
                ' String.Substring throws on bad bounds, unlike substr. For example, a token
                ' without a second colon gives a negative length and ends in "********".
                memoryParameterName = res.Substring(10 + indexPointer, indexPointerFromThirdColon - indexPointer - 11)
                Dim regexExpression As String = ""
                Dim parameterValue As String = ""
                For Each item As clsParameter In parameters
                    If item.ParameterName = memoryParameterName Then
                        parameterValue = item.ParameterValue
                    End If
                Next
                regexExpression = res.Substring(indexPointerFromThirdColon, indexPointerSecond - indexPointerFromThirdColon - 1)
                Dim regExMatch As String = Text.RegularExpressions.Regex.Match(parameterValue, regexExpression).Value
                Dim replaceString As String = substr(res, indexPointer - 1, indexPointerSecond - indexPointer + 7)
                res = res.Replace(replaceString, regExMatch)
            End If

            Return res
        Catch ex As Exception
            Return "********"
        End Try

    End Function
    ''' <summary>
    ''' Works like Substring with 0-based pos, but clamps: substr("ABCDE", 3, 10) gives "DE", and
    ''' substr("ABC", 5, 1) gives "".
    ''' </summary>
    Public Function substr(text As String, pos As Integer, len As Integer) As String
        If IsNothing(text) Then Return ""
        If text.Length > pos + len - 1 Then
            Return (text.Substring(pos, len))
        ElseIf text.Length > pos Then
            Return (text.Substring(pos, text.Length - pos))
        Else
            Return ""
        End If
    End Function
    Public Function [StringN](text As String) As String
        ' Turns Nothing into an empty string and returns any other text unchanged.
        If IsNothing(text) Then Return ""
        Return (text)
    End Function
#End Region

    Public Function GetTypeName(comObject As Object) As String
        Dim comObjectTypename As String = TypeName(comObject)

        For Each loadedAssembly As [Assembly] In AppDomain.CurrentDomain.GetAssemblies()
            For Each type As Type In loadedAssembly.GetTypes()
                If TypeOf (comObject) Is type Then
                    Return type.Name
                End If
            Next
        Next

        Return Nothing
    End Function


    ''' <summary>
    ''' The first of pBase1, pBase2, ... that is none of pNames: the name of a new object, such as
    ''' "Transaction2" when "Transaction1" is stored.
    ''' </summary>
    Public Function NextName(pBase As String, pNames As IEnumerable(Of String)) As String
        ' Counts up from 1, so gaps are filled: with only "Transaction2" stored, "Transaction1" is
        ' returned. Contains compares whole names exactly.
        Dim lCount As Integer = 1
        Do While pNames.Contains(pBase & lCount)
            lCount += 1
        Loop
        Return pBase & lCount
    End Function
End Module
