' Describes one configured transaction: a scan string is tested against faulty and valid regular
' expressions, and a match on a valid one dispatches to the batch input, GUI scripting, web script
' or PowerShell object selected by TransactionType. Execute returns a list of ExecuteReport
' objects, which InterpretFullInput then walks against MessageHandlingList to start a cmd command
' or PowerShell file, play a sound and copy a custom message onto matching reports. Regex objects
' and the linked script objects are kept out of the XML; only their pattern strings and GUIDs are
' saved. BeforeSerialization must run before saving to refresh those strings and GUIDs, and
' AfterDeSerialization must run after loading to rebuild the regexes and reload the linked objects
' by GUID.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports ScanTX.Sap

Public Class clsTransaction
    Inherits XmlObject(Of clsTransaction)

#Region "Class Members"
    Private _transactionName As String
    Private _transactionType As TransactionTypes
    ''' <summary>
    ''' Live patterns used for matching; RegExValids is XmlIgnore, so they reach XML only through
    ''' _regExValidStrings.
    ''' </summary>
    Private _regExValid As New List(Of Regex)
    ''' <summary>
    ''' Serialized mirror of _regExValid's patterns, rebuilt by BeforeSerialization and compiled
    ''' back into Regex objects by AfterDeSerialization.
    ''' </summary>
    Private _regExValidStrings As New List(Of String)
    Private _regExFaultyStrings As New List(Of String)
    ''' <summary>
    ''' Any match here rejects the scan in InterpretFullInput before the valid patterns are tried at
    ''' all.
    ''' </summary>
    Private _regExFaulty As New List(Of Regex)
    Private _currentInput As StringBuilder = Nothing
    Private _batchInput As New clsBatchInput
    ''' <summary>
    ''' Used by PrepareBatchInput and CleanupBatchInput; Execute passes the batch input's own
    ''' SapConfig instead of this one.
    ''' </summary>
    Private _sapConfig As SapConfig
    ''' <summary>
    ''' The four GUID fields are what XML keeps for the linked BatchInput, GuiScripting,
    ''' PowerShellScript and WebScript objects, which are XmlIgnore; AfterDeSerialization reloads
    ''' each object from its GUID.
    ''' </summary>
    Private _batchInputGuid As Guid
    Private _guiScripting As clsGuiScripting
    Private _guiScriptingGuid As Guid
    Private _powerShellScript As clsScript
    Private _powerShellScriptGuid As Guid
    Private _webScript As clsWebScript
    Private _webScriptGuid As Guid
    ''' <summary>
    ''' Reaction rules checked against every report InterpretFullInput gets back from Execute; when
    ''' the list is empty that method appends a summary report instead.
    ''' </summary>
    Private _messageHandlingList As New List(Of clsMassageHandling)

#End Region


#Region "Class Properties"

    <ComponentModel.DisplayName("Transaction Name")>
    Public Property TransactionName() As String
        Get
            Return _transactionName
        End Get
        Set(ByVal value As String)
            _transactionName = value
        End Set
    End Property

    <ComponentModel.Browsable(False)>
    Public Property TransactionType() As TransactionTypes
        Get
            Return _transactionType
        End Get
        Set(ByVal value As TransactionTypes)
            _transactionType = value
        End Set
    End Property

    ''' <summary>
    ''' Display form of TransactionType and not written to XML. The setter uses Enum.TryParse, so a
    ''' member name such as PowerShell or a numeric string such as 4 (also PowerShell) is accepted,
    ''' while an unknown string leaves the type unchanged.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()>
    <ComponentModel.DisplayName("Type")>
    Public Property TransactionTypeString() As String
        Get
            Return _transactionType.ToString
        End Get
        Set(ByVal value As String)
            Dim lTransactionType As TransactionTypes
            If [Enum].TryParse(Of TransactionTypes)(value, lTransactionType) Then
                _transactionType = lTransactionType
            End If
        End Set
    End Property

#End Region

#Region "Class Methods"
#Region "Serialization"
    ''' <summary>
    ''' Must run before the object is written. It rewrites both pattern-string lists from the live
    ''' Regex lists, so the stored patterns match what is currently in use. It copies each linked
    ''' object's GUID only when the object exists and has a non-empty name; otherwise the GUID
    ''' stored earlier is kept.
    ''' </summary>
    Public Sub BeforeSerialization()
        'clear old versions
        _regExValidStrings.Clear()
        'Build current value types
        If RegExValids.Count > 0 Then
            For index = 0 To RegExValids.Count - 1
                _regExValidStrings.Add(RegExValids(index).ToString)
            Next
        End If
        'clear old versions
        _regExFaultyStrings.Clear()
        'Build current value types
        If RegExFaulty.Count > 0 Then
            For index = 0 To RegExFaulty.Count - 1
                _regExFaultyStrings.Add(RegExFaulty(index).ToString)
            Next
        End If
        If Not IsNothing(_batchInput) AndAlso Not String.IsNullOrEmpty(_batchInput.BatchInputName) Then
            _batchInputGuid = _batchInput.GUID
        End If

        If Not IsNothing(_guiScripting) AndAlso Not String.IsNullOrEmpty(_guiScripting.GuiScriptingName) Then
            _guiScriptingGuid = _guiScripting.GUID
        End If

        If Not IsNothing(_powerShellScript) AndAlso Not String.IsNullOrEmpty(_powerShellScript.PowerShellScriptName) Then
            _powerShellScriptGuid = _powerShellScript.GUID
        End If

        If Not IsNothing(_webScript) AndAlso Not String.IsNullOrEmpty(_webScript.WebScriptName) Then
            _webScriptGuid = _webScript.GUID
        End If
    End Sub

    ''' <summary>
    ''' Reverses BeforeSerialization after loading. Each list is built in a local and assigned only
    ''' once all its patterns compile; a pattern that fails to parse throws ArgumentException out of
    ''' this method. The four linked objects are then reloaded through XmlObject(Of T).Load from the
    ''' stored GUIDs.
    ''' </summary>
    Public Sub AfterDeSerialization()
        Dim lRegExValid As New List(Of Regex)
        For index = 0 To _regExValidStrings.Count - 1
            lRegExValid.Add(New Regex(_regExValidStrings(index)))
        Next
        _regExValid = lRegExValid

        Dim lRegExFaulty As New List(Of Regex)
        For index = 0 To _regExFaultyStrings.Count - 1
            lRegExFaulty.Add(New Regex(_regExFaultyStrings(index)))
        Next
        _regExFaulty = lRegExFaulty

        If Not IsNothing(_batchInputGuid) Then
            _batchInput = XmlObject(Of clsBatchInput).Load(_batchInputGuid)
        End If

        If Not IsNothing(_guiScriptingGuid) Then
            _guiScripting = XmlObject(Of clsGuiScripting).Load(_guiScriptingGuid)
        End If

        If Not IsNothing(_powerShellScriptGuid) Then
            _powerShellScript = XmlObject(Of clsScript).Load(_powerShellScriptGuid)
        End If

        If Not IsNothing(_webScriptGuid) Then
            _webScript = XmlObject(Of clsWebScript).Load(_webScriptGuid)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Dispatches on TransactionType. Batch input yields one report, and GUI scripting and web
    ''' script return whatever list their own Execute produces. A missing linked object yields a
    ''' single failure report naming it. WebService, Server and any other value fall through to the
    ''' Invalid Transaction-Type report.
    ''' </summary>
    Public Function Execute(pScan As String, ParameterList As List(Of clsParameter)) As List(Of ExecuteReport)
        Dim erg As New List(Of ExecuteReport)
        If _transactionType = TransactionTypes.BatchInput Then
            If Not IsNothing(BatchInput) Then
                erg.Add(BatchInput.Execute(pScan, BatchInput.SapConfig, ParameterList))
                Return erg
            Else
                erg.Add(ExecuteReport.BatchInputFailureReport("Invalid BatchInput", Nothing))
                Return erg
            End If
        ElseIf _transactionType = TransactionTypes.GuiScripting Then
            If Not IsNothing(GuiScripting) Then
                Return GuiScripting.Execute(pScan, ParameterList)
            Else
                erg.Add(ExecuteReport.GuiScriptingFailureReport("Invalid GuiScripting", Nothing, Nothing, "", ""))
                Return erg
            End If
        ElseIf _transactionType = TransactionTypes.WebScript Then
            If Not IsNothing(WebScript) Then
                Return WebScript.Execute(pScan, WebScript)
            Else
                erg.Add(ExecuteReport.WebScriptFailureReport("Invalid WebScripting", Nothing))
                Return erg
            End If
        ElseIf _transactionType = TransactionTypes.PowerShell Then
            If Not IsNothing(PowerShellScript) Then
                ' PathToOutputFile is passed to the script as an extra argument only when the
                ' script defines one.
                Dim lAdditionalPara As New Hashtable()
                If Not String.IsNullOrEmpty(PowerShellScript.PathToOutputFile) Then
                    lAdditionalPara.Add("PathToOutputFile", PowerShellScript.PathToOutputFile)
                End If
                PowerShellScript.ExecuteScript(PowerShellScript.PathToPowerShellScript, lAdditionalPara, Nothing)
                erg.Add(ExecuteReport.PowerShellScriptFailureReport("PowerShell Script", Nothing))
                Return erg
            Else
                erg.Add(ExecuteReport.PowerShellScriptFailureReport("Invalid PowerShellScripting", Nothing))
                Return erg
            End If
        End If
        erg.Add(ExecuteReport.OtherFailureReport("Invalid Transaction-Type", Nothing))
        Return erg
    End Function

    ''' <summary>
    ''' Evaluates one scan. Faulty patterns are checked first, and the first match returns a single
    ''' info report quoting that pattern. Otherwise the first valid pattern that matches anywhere in
    ''' pInput runs Execute, and later valid patterns are not tried. With no valid match the result
    ''' is an info report when valid patterns exist, or the Invalid Scan failure report when the
    ''' list is empty, so a transaction with no valid patterns never executes.
    ''' </summary>
    Public Function InterpretFullInput(pInput As String, Parameters As List(Of clsParameter)) As List(Of ExecuteReport)
        For index = 0 To RegExFaulty.Count - 1
            If RegExFaulty(index).Matches(pInput).Count > 0 Then
                Dim lErg As New List(Of ExecuteReport)
                lErg.Add(ExecuteReport.RegExInfoReport($"Invalid Scan (Defined as invalid {RegExFaulty(index).ToString})", Nothing))
                Return lErg
            End If
        Next

        For index = 0 To RegExValids.Count - 1
            If RegExValids(index).Matches(pInput).Count > 0 Then
                Dim lErg As List(Of ExecuteReport) = Execute(pInput, Parameters)

                ' Every report is checked against every handler, so one report can trigger several
                ' handlers, and a later matching handler overwrites the ownMessage and ACKresult
                ' set by an earlier one.
                If MessageHandlingList.Count > 0 Then
                    For i = 0 To lErg.Count - 1
                        For k = 0 To MessageHandlingList.Count - 1
                            'Possibility to react on different messages after execute by setting up at least a messagecode and have a look to the return message
                            'The reason for the possibilty to run a command here is, that there are time critical elements like printer or other devices that should be called asyncronously to avoid long runtime during gui scripting which could cause the need of abort user interaction during running dynpro window
                            If IsNothing(lErg(i).ErrorCode) Then
                                lErg(i).ErrorCode = lErg(i).CustomErrorMessage
                            End If
                            If lErg(i).ErrorCode = MessageHandlingList(k).MessageCode Then
                                Dim lDynpro As Boolean
                                Dim lProgram As Boolean

                                ' An empty report dynpro matches any handler; otherwise the
                                ' handler's dynpro must be equal. A report with "" and a handler
                                ' with 0200 match, while a report with 0100 and a handler with
                                ' 0200 do not. The program is checked the same way below.
                                If lErg(i).GuiScriptDynpro = "" Then
                                    lDynpro = True
                                ElseIf lErg(i).GuiScriptDynpro = MessageHandlingList(k).GuiScriptDynpro Then
                                    lDynpro = True
                                Else
                                    lDynpro = False
                                End If

                                If lErg(i).GuiScriptProgram = "" Then
                                    lProgram = True
                                ElseIf lErg(i).GuiScriptProgram = MessageHandlingList(k).GuiScriptProgram Then
                                    lProgram = True
                                Else
                                    lProgram = False
                                End If

                                'avoid that window is destroyed, before fault is returned to user
                                If lDynpro And lProgram And Not IsNothing(MessageHandlingList(k).CMDCommand) AndAlso Not String.IsNullOrWhiteSpace(MessageHandlingList(k).CMDCommand) Then
                                    Dim process As System.Diagnostics.Process = New System.Diagnostics.Process()
                                    With process.StartInfo
                                        .FileName = "cmd.exe"
                                        ' EscapeCmdValue caret-escapes the report value before
                                        ' InsertDynamicValue2 places it into the configured
                                        ' command. Characters such as & or | in a scan therefore
                                        ' stay literal text for cmd /c instead of splitting the
                                        ' command line.
                                        .Arguments = "/c " & InsertDynamicValue2(EscapeCmdValue(lErg(i).Value), MessageHandlingList(k).CMDCommand, 0, -1, Nothing)
                                        .WindowStyle = ProcessWindowStyle.Hidden
                                        .CreateNoWindow = True
                                    End With
                                    ' cmd.exe is not everywhere; the scan's report still goes back.
                                    Try
                                        ' Start does not wait for the process to exit, so the
                                        ' command runs alongside the remaining handling. A start
                                        ' failure is recorded in CaptureFormExceptionStrings and
                                        ' the reports are still returned.
                                        process.Start()
                                    Catch ex As Exception
                                        CaptureFormExceptionStrings.Add("CMD-Command failed: " & ex.Message)
                                    End Try
                                ElseIf lDynpro And lProgram And Not IsNothing(MessageHandlingList(k).PowerShellFile) AndAlso Not String.IsNullOrWhiteSpace(MessageHandlingList(k).PowerShellFile) AndAlso Not String.IsNullOrEmpty(MessageHandlingList(k).PowerShellFile) Then
                                    ' A new clsScript is built for the handler's file alone,
                                    ' separate from the transaction's own PowerShellScript.
                                    Dim lSpecialScript As New clsScript
                                    lSpecialScript.PathToPowerShellScript = MessageHandlingList(k).PowerShellFile
                                    Dim lAdditionalPara As New Hashtable()
                                    If Not String.IsNullOrEmpty(lSpecialScript.PathToOutputFile) Then
                                        lAdditionalPara.Add("PathToOutputFile", lSpecialScript.PathToOutputFile)
                                    End If
                                    lSpecialScript.ExecuteScript(lSpecialScript.PathToPowerShellScript, lAdditionalPara, Nothing)
                                End If

                                'play sound for additional information
                                If lDynpro And lProgram And Not IsNothing(MessageHandlingList(k).SoundFile) AndAlso Not String.IsNullOrWhiteSpace(MessageHandlingList(k).SoundFile) Then
                                    ' The sound path is a template filled with the report value,
                                    ' unescaped here. The sound plays only when the resulting file
                                    ' exists. Audio.Play returns without waiting for playback, and
                                    ' play errors are recorded rather than thrown.
                                    Dim lSoundFile As String = InsertDynamicValue2(lErg(i).Value, MessageHandlingList(k).SoundFile, 0, -1, Nothing)
                                    If File.Exists(lSoundFile) Then
                                        Try
                                            My.Computer.Audio.Play(lSoundFile)
                                        Catch ex As Exception
                                            CaptureFormExceptionStrings.Add("Sound failed: " & ex.Message)
                                        End Try
                                    End If
                                End If
                                Try
                                    ' A handler with an empty ownMessage leaves the report's
                                    ' ownMessage and ACKresult untouched; any exception here is
                                    ' swallowed so the remaining handlers still run.
                                    If lDynpro And lProgram And MessageHandlingList(k).ownMessage <> "" And lErg(i).ErrorCode = MessageHandlingList(k).MessageCode Then
                                        lErg(i).ownMessage = MessageHandlingList(k).ownMessage
                                        lErg(i).ACKresult = MessageHandlingList(k).ACKresult
                                    End If
                                Catch
                                End Try
                            End If
                        Next
                    Next

                Else
                    ' Without handlers, a summary info report built from the first report's
                    ' program, dynpro and error code is appended. If Execute returned an empty
                    ' list, lErg(0) throws; the exception is logged and the list is returned as it
                    ' is.
                    Try
                        lErg.Add(ExecuteReport.GuiScriptingInfoReport($"{_transactionName}: Message Code {lErg(0).GuiScriptProgram}:{StringN(lErg(0).GuiScriptDynpro)} {StringN(lErg(0).ErrorCode)}", Nothing, Nothing, "", ""))
                    Catch ex As Exception
                        MLog(ex, "InterpretFullInput")
                    End Try
                End If

                Return lErg
            End If
        Next
        If RegExValids.Count > 0 Then
            Return New List(Of ExecuteReport) From {ExecuteReport.GuiScriptingInfoReport($"{_transactionName}: No valid Validation Rule (RegExpression).", Nothing, Nothing, "", "")}
        End If

        Return New List(Of ExecuteReport) From {ExecuteReport.RegExFailureReport("Invalid Scan", Nothing)}
    End Function

    ''' <summary>
    ''' Prefixes each cmd metacharacter (^ &amp; | &lt; &gt; ( ) % ! and the double quote) with a
    ''' caret, cmd's escape character. The caret itself is in the set, so existing carets stay
    ''' literal. For example, A&amp;B(1) becomes A^&amp;B^(1^) and 50% becomes 50^%. Nothing or an
    ''' empty string comes back unchanged.
    ''' </summary>
    Private Shared Function EscapeCmdValue(pValue As String) As String
        If String.IsNullOrEmpty(pValue) Then
            Return pValue
        End If
        Return Regex.Replace(pValue, "[\^&|<>()%!""]", "^$0")
    End Function

    ''' <summary>
    ''' XmlSerializer fills this list on load, and AfterDeSerialization compiles it into
    ''' RegExValids.
    ''' </summary>
    <ComponentModel.Browsable(False)>
    Public Property RegExValidStrings() As List(Of String)
        Get
            Return _regExValidStrings
        End Get
        Set(ByVal value As List(Of String))
            _regExValidStrings = value
        End Set
    End Property

    ''' <summary>
    ''' Matching list read by InterpretFullInput. It is not serialized, so changes persist only
    ''' after BeforeSerialization copies them into RegExValidStrings.
    ''' </summary>
    <ComponentModel.Browsable(False)>
    <Xml.Serialization.XmlIgnore()>
    Public Property RegExValids() As List(Of Regex)
        Get
            Return _regExValid
        End Get
        Set(ByVal value As List(Of Regex))
            _regExValid = value
        End Set
    End Property

    <ComponentModel.Browsable(False)>
    Public Property RegExFaultyStrings() As List(Of String)
        Get
            Return _regExFaultyStrings
        End Get
        Set(ByVal value As List(Of String))
            _regExFaultyStrings = value
        End Set
    End Property

    <ComponentModel.Browsable(False)>
    <Xml.Serialization.XmlIgnore()>
    Public Property RegExFaulty() As List(Of Regex)
        Get
            Return _regExFaulty
        End Get
        Set(ByVal value As List(Of Regex))
            _regExFaulty = value
        End Set
    End Property

#Region "BatchInput"

    <Xml.Serialization.XmlIgnore()>
    <ComponentModel.Browsable(False)>
    Public Property BatchInput() As clsBatchInput
        Get
            Return _batchInput
        End Get
        Set(ByVal value As clsBatchInput)
            _batchInput = value
        End Set
    End Property

    <ComponentModel.Browsable(False)>
    Public Property BatchInputGuid() As Guid
        Get
            Return _batchInputGuid
        End Get
        Set(ByVal value As Guid)
            _batchInputGuid = value
        End Set
    End Property

    <ComponentModel.Browsable(False)>
    Public Property SapConfig() As SapConfig
        Get
            Return _sapConfig
        End Get
        Set(ByVal value As SapConfig)
            _sapConfig = value
        End Set
    End Property

    ''' <summary>
    ''' Connects the connection that GetConnection returns for _sapConfig if it is not already
    ''' connected. Returns True when no config is set or the connection is already up, and False
    ''' only when checking or connecting throws.
    ''' </summary>
    Public Function PrepareBatchInput() As Boolean
        Try
            If Not IsNothing(_sapConfig) AndAlso Not GetConnection(_sapConfig).IsConnected Then
                GetConnection(_sapConfig).Connect(_sapConfig)
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Disconnects the connection for _sapConfig when it is connected. Any exception from getting,
    ''' checking or disconnecting yields False, and a connection that is already down yields True.
    ''' </summary>
    Public Function CleanupBatchInput() As Boolean
        Try
            If GetConnection(_sapConfig).IsConnected Then
                GetConnection(_sapConfig).Disconnect()
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

#End Region

#Region "GuiScripting"

    <Xml.Serialization.XmlIgnore()>
    <ComponentModel.Browsable(False)>
    Public Property GuiScripting() As clsGuiScripting
        Get
            Return _guiScripting
        End Get
        Set(ByVal value As clsGuiScripting)
            _guiScripting = value
        End Set
    End Property

    <ComponentModel.Browsable(False)>
    Public Property GuiScriptingGuid() As Guid
        Get
            Return _guiScriptingGuid
        End Get
        Set(ByVal value As Guid)
            _guiScriptingGuid = value
        End Set
    End Property

#End Region

#Region "PowerShellScript"

    <Xml.Serialization.XmlIgnore()>
    <ComponentModel.Browsable(False)>
    Public Property PowerShellScript() As clsScript
        Get
            Return _powerShellScript
        End Get
        Set(ByVal value As clsScript)
            _powerShellScript = value
        End Set
    End Property

    <ComponentModel.Browsable(False)>
    Public Property PowerShellScriptGuid() As Guid
        Get
            Return _powerShellScriptGuid
        End Get
        Set(ByVal value As Guid)
            _powerShellScriptGuid = value
        End Set
    End Property

#End Region

#Region "WebScripting"

    <Xml.Serialization.XmlIgnore()>
    <ComponentModel.Browsable(False)>
    Public Property WebScript() As clsWebScript
        Get
            Return _webScript
        End Get
        Set(ByVal value As clsWebScript)
            _webScript = value
        End Set
    End Property

    <ComponentModel.Browsable(False)>
    Public Property WebScriptGuid() As Guid
        Get
            Return _webScriptGuid
        End Get
        Set(ByVal value As Guid)
            _webScriptGuid = value
        End Set
    End Property
#End Region

#End Region

#Region "Class Functions"
    ''' <summary>
    ''' Handlers consulted after each successful Execute in InterpretFullInput. Unlike the linked
    ''' script objects this list is not XmlIgnore, so the handlers are written inline with the
    ''' transaction.
    ''' </summary>
    Public Property MessageHandlingList() As List(Of clsMassageHandling)
        Get
            Return _messageHandlingList
        End Get
        Set(ByVal value As List(Of clsMassageHandling))
            _messageHandlingList = value
        End Set
    End Property
#End Region

#Region "Classes"
    ''' <summary>
    ''' One reaction rule. MessageCode selects the reports it applies to, and GuiScriptDynpro and
    ''' GuiScriptProgram narrow the match when a report carries them. CMDCommand, or else
    ''' PowerShellFile, is run, SoundFile is played, and ownMessage with ACKresult is copied onto
    ''' the report.
    ''' </summary>
    Public Class clsMassageHandling
        Private _messageCode As String
        Private _soundFile As String
        Private _powerShellFile As String
        Private _cmdCommand As String
        Private _gScriptDynpro As String
        Private _gScriptProgram As String
        Private _ownMessage As String
        Private _ACKresult As String

        Public Property GuiScriptDynpro() As String
            Get
                Return _gScriptDynpro
            End Get
            Set(ByVal value As String)
                _gScriptDynpro = value
            End Set
        End Property

        Public Property GuiScriptProgram() As String
            Get
                Return _gScriptProgram
            End Get
            Set(ByVal value As String)
                _gScriptProgram = value
            End Set
        End Property

        Public Property MessageCode() As String
            Get
                Return _messageCode
            End Get
            Set(ByVal value As String)
                _messageCode = value
            End Set
        End Property

        Public Property SoundFile() As String
            Get
                Return _soundFile
            End Get
            Set(ByVal value As String)
                _soundFile = value
            End Set
        End Property

        Public Property PowerShellFile() As String
            Get
                Return _powerShellFile
            End Get
            Set(ByVal value As String)
                _powerShellFile = value
            End Set
        End Property

        Public Property CMDCommand() As String
            Get
                Return _cmdCommand
            End Get
            Set(ByVal value As String)
                _cmdCommand = value
            End Set
        End Property

        Public Property ownMessage() As String
            Get
                Return _ownMessage
            End Get
            Set(ByVal value As String)
                _ownMessage = value
            End Set
        End Property

        Public Property ACKresult() As String
            Get
                Return _ACKresult
            End Get
            Set(ByVal value As String)
                _ACKresult = value
            End Set
        End Property
    End Class
#End Region

#Region "Enums"
    ''' <summary>
    ''' XmlSerializer writes the member name for TransactionType, so reordering keeps saved files
    ''' readable, but numeric strings given to TransactionTypeString follow this declaration order.
    ''' Execute handles only BatchInput, GuiScripting, PowerShell and WebScript.
    ''' </summary>
    Public Enum TransactionTypes
        BatchInput
        WebService
        GuiScripting
        Server
        PowerShell
        WebScript
    End Enum
#End Region

End Class
