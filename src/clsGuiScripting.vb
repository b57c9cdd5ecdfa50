' Holds a set of recorded SAP GUI scripting scripts, together with the connection, login and
' timeout settings used to replay them. InterpretFile turns a recorded script file into
' GuiScriptCommand objects inside one GuiScript. The list-returning Execute attaches to a GUI
' session or opens one, logs in when it had to open the connection itself, and replays every
' active script whose program and screen checks pass against the session's current state. Each
' script is replayed by the per-script Execute, which finds each command's element by identifier,
' applies it through late-bound CallByName with placeholders filled in, and turns the final status
' bar message into an ExecuteReport. KannRAUSInsertDynamicValue expands placeholders such as
' %VALUE%, %MEM:name%, dates and regex extracts.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Public Class clsGuiScripting
    Inherits XmlObject(Of clsGuiScripting)

    ''' <summary>
    ''' One recorded call on a GUI element: the element identifier, the property or method name, and
    ''' either an assigned Value or a list of method arguments. Offset and Length are passed along
    ''' with Value when it is substituted. Position is the command's index among the file lines that
    ''' were read.
    ''' </summary>
    Public Class GuiScriptCommand

        Private _position As Integer
        Private _identifier As String
        Private _method As String
        Private _value As String
        Private _param() As String
        Private _offset As Integer
        Private _length As Integer


        Public Sub New()

        End Sub

        ''' <summary>
        ''' Every string is trimmed with VB Trim, which turns Nothing into an empty string. The
        ''' elements of pParam are trimmed in place in the caller's array, and that same array is
        ''' then kept. A Nothing pParam throws when its Length is read.
        ''' </summary>
        Public Sub New(ByVal pPosition As Integer, ByVal pIdentifier As String, ByVal pMethod As String, ByVal pValue As String, ByVal pParam() As String, ByVal pOffset As Integer, ByVal pLength As Integer)
            _position = pPosition
            _identifier = Trim(pIdentifier)
            _method = Trim(pMethod)
            _value = Trim(pValue)
            For i As Integer = 0 To pParam.Length - 1
                pParam(i) = Trim(pParam(i))
            Next
            _param = pParam
            _offset = pOffset
            _length = pLength
        End Sub


        Public Property Position As Integer
            Get
                Return _position
            End Get
            Set(value As Integer)
                _position = value
            End Set
        End Property

        Public Property Identifier As String
            Get
                Return _identifier
            End Get
            Set(value As String)
                _identifier = value
            End Set
        End Property

        Public Property Method As String
            Get
                Return _method
            End Get
            Set(value As String)
                _method = value
            End Set
        End Property

        Public Property Value As String
            Get
                Return _value
            End Get
            Set(value As String)
                _value = value
            End Set
        End Property

        Public Property Param As String()
            Get
                Return _param
            End Get
            Set(value As String())
                _param = value
            End Set
        End Property

        Public Property Offset As Integer
            Get
                Return _offset
            End Get
            Set(value As Integer)
                _offset = value
            End Set
        End Property

        Public Property Length As Integer
            Get
                Return _length
            End Get
            Set(value As Integer)
                _length = value
            End Set
        End Property

        ''' <summary>
        ''' Joins Param with ", " and then cuts off the trailing separator. For example, {"0001",
        ''' "Column1"} gives "0001, Column1" and {""} gives an empty string. A command built with
        ''' the empty constructor has no Param array, so reading this throws until Param is set.
        ''' </summary>
        <DisplayName("Parameters")>
        Public ReadOnly Property ParamString As String
            Get
                Dim s As String = ""
                For i As Integer = 0 To Param.Length - 1
                    s &= Param(i) & ", "
                Next
                If Param.Length > 0 Then
                    s = s.Substring(0, s.Length - 2)
                End If
                Return s
            End Get
        End Property

    End Class

    ''' <summary>
    ''' A replayable sequence of commands, plus the conditions under which the list-returning
    ''' Execute runs it. Active must be set, and the optional program and screen-number checks must
    ''' pass; either check can be inverted.
    ''' </summary>
    Public Class GuiScript

        Private _scriptCommands As List(Of GuiScriptCommand) = New List(Of GuiScriptCommand)

        Private _screenNumber As String
        Private _program As String

        Private _active As Boolean

        Private _timeOut As Integer

        Private _checkScreenNumber As Boolean
        Private _checkProgram As Boolean

        Private _invertScreenNumber As Boolean
        Private _invertProgram As Boolean

        Private _guiScript As GuiScript

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Copies the commands only. The source's screen, program, flag and timeout settings keep
        ''' their defaults in the copy.
        ''' </summary>
        Public Sub New(guiScript As GuiScript)
            For Each g As GuiScriptCommand In guiScript.ScriptCommands
                Dim gs As New GuiScriptCommand
                gs.Identifier = g.Identifier
                gs.Length = g.Length
                gs.Method = g.Method
                gs.Offset = g.Offset
                ' The Param array is shared with the source command rather than copied, so
                ' changing its elements changes both commands.
                gs.Param = g.Param
                gs.Position = g.Position
                gs.Value = g.Value
                _scriptCommands.Add(gs)
            Next
        End Sub

        Public Property ScriptCommands As List(Of GuiScriptCommand)
            Get
                Return _scriptCommands
            End Get
            Set(value As List(Of GuiScriptCommand))
                _scriptCommands = value
            End Set
        End Property

        Public Property ScreenNumber As String
            Get
                Return _screenNumber
            End Get
            Set(value As String)
                _screenNumber = value
            End Set
        End Property

        Public Property Program As String
            Get
                Return _program
            End Get
            Set(value As String)
                _program = value
            End Set
        End Property

        Public Property Active As Boolean
            Get
                Return _active
            End Get
            Set(value As Boolean)
                _active = value
            End Set
        End Property

        Public Property CheckScreenNumber As Boolean
            Get
                Return _checkScreenNumber
            End Get
            Set(value As Boolean)
                _checkScreenNumber = value
            End Set
        End Property

        Public Property CheckProgram As Boolean
            Get
                Return _checkProgram
            End Get
            Set(value As Boolean)
                _checkProgram = value
            End Set
        End Property

        Public Property TimeOut As Integer
            Get
                Return _timeOut
            End Get
            Set(value As Integer)
                _timeOut = value
            End Set
        End Property

        Public Property InvertScreenNumber As Boolean
            Get
                Return _invertScreenNumber
            End Get
            Set(value As Boolean)
                _invertScreenNumber = value
            End Set
        End Property

        Public Property InvertProgram As Boolean
            Get
                Return _invertProgram
            End Get
            Set(value As Boolean)
                _invertProgram = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Connection and login details kept as plain strings, all starting empty. The replay in
    ''' Execute reads the outer LoginName and LoginPassword instead of these.
    ''' </summary>
    Public Class GuiLoginSettings
        Private _system As String = String.Empty
        Private _systemNumber As String = String.Empty
        Private _client As String = String.Empty
        Private _user As String = String.Empty
        Private _password As String = String.Empty

        Public Sub New()

        End Sub

        Public Sub New(ByVal pSystem As String, ByVal pSystemNumber As String, ByVal pClient As String, ByVal pUser As String, ByVal pPassword As String)
            _system = pSystem
            _systemNumber = pSystemNumber
            _client = pClient
            _user = pUser
            _password = pPassword
        End Sub

        Public Property System As String
            Get
                Return _system
            End Get
            Set(ByVal value As String)
                _system = value
            End Set
        End Property

        Public Property SystemNumber As String
            Get
                Return _systemNumber
            End Get
            Set(ByVal value As String)
                _systemNumber = value
            End Set
        End Property

        Public Property Client As String
            Get
                Return _client
            End Get
            Set(ByVal value As String)
                _client = value
            End Set
        End Property

        Public Property User As String
            Get
                Return _user
            End Get
            Set(ByVal value As String)
                _user = value
            End Set
        End Property

        Public Property Password As String
            Get
                Return _password
            End Get
            Set(ByVal value As String)
                _password = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Grows on demand through the indexed Scripts property, so script IDs map directly to list
    ''' indices.
    ''' </summary>
    Private _scripts As New List(Of GuiScript)
    Private _loginData As New GuiLoginSettings

    Private _guiScriptingName As String

    Private _beginScriptExecuted As Boolean = False

    Private _timeOut As Integer

    Private _loginName As String
    Private _loginPassword As String

    Private _systemString As String
    Private _autoLogin As Boolean

    <DisplayName("GuiScripting Name")>
    Public Property GuiScriptingName As String
        Get
            Return _guiScriptingName
        End Get
        Set(value As String)
            _guiScriptingName = value
        End Set
    End Property

    ''' <summary>
    ''' Index access that does not fail for a non-negative ID, because a missing index pads the list
    ''' with empty GuiScripts up to it. For example, with two scripts, reading ID 4 adds scripts at
    ''' 2, 3 and 4 and returns the one at 4. A negative ID still throws, from the retry inside the
    ''' Catch.
    ''' </summary>
    Public Property Scripts(pScriptID As Integer) As GuiScript
        Get
            Try
                Return _scripts(pScriptID)
            Catch ex As Exception
                For i As Integer = _scripts.Count To pScriptID
                    _scripts.Add(New GuiScript)
                Next
                Return _scripts(pScriptID)
            End Try
        End Get
        Set(value As GuiScript)
            ' The setter pads the list the same way, so assigning ID 4 in a list of two also
            ' leaves empty scripts at 2 and 3.
            Do Until _scripts.Count > pScriptID
                _scripts.Add(New GuiScript)
            Loop
            _scripts(pScriptID) = value
        End Set
    End Property

    Public Property Scripts As List(Of GuiScript)
        Get
            Return _scripts
        End Get
        Set(value As List(Of GuiScript))
            _scripts = value
        End Set
    End Property

    <Browsable(False)>
    Public Property LoginData As GuiLoginSettings
        Get
            Return _loginData
        End Get
        Set(value As GuiLoginSettings)
            _loginData = value
        End Set
    End Property

    ''' <summary>
    ''' Seconds the replay waits for a status bar message after each script. The replay uses this
    ''' value, not GuiScript.TimeOut.
    ''' </summary>
    Public Property TimeOut As Integer
        Get
            Return _timeOut
        End Get
        Set(value As Integer)
            _timeOut = value
        End Set
    End Property

    Public Property LoginName As String
        Get
            Return _loginName
        End Get
        Set(value As String)
            _loginName = value
        End Set
    End Property

    <Browsable(False)>
    Public Property LoginPassword As String
        Get
            Return _loginPassword
        End Get
        Set(value As String)
            _loginPassword = value
        End Set
    End Property

    Public Property SystemString As String
        Get
            Return _systemString
        End Get
        Set(value As String)
            _systemString = value
        End Set
    End Property

    Public Property AutoLogin As Boolean
        Get
            Return _autoLogin
        End Get
        Set(value As Boolean)
            _autoLogin = value
        End Set
    End Property

    ''' <summary>
    ''' Replaces the commands of script pScriptID, creating the script if needed, with the commands
    ''' parsed from the file. A line without the closing ") throws when isw(1) is read, and the
    ''' commands parsed before it stay in the script.
    ''' </summary>
    Public Sub InterpretFile(ByVal pFileName As String, ByVal pScriptID As Integer, Optional pRemoveCaretPosition As Boolean = True)
        Scripts(pScriptID).ScriptCommands.Clear()
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(pFileName)
        Dim txtAll As String = sr.ReadToEnd()
        sr.Close()
        Dim words As List(Of String) = txtAll.Split(vbCrLf).ToList
        ' The first 14 entries and the last entry are not read. Positions count from index 14, so
        ' that entry gets position 0. Dropped caretPosition lines still use up a position, so
        ' positions can have gaps.
        For i As Integer = 14 To words.Count - 2
            Dim param() As String = {String.Empty}
            ' Example: session.findById("wnd[0]/usr/txtNAME").text = "A=B" loses its prefix here.
            ' It is then split at ") into the identifier wnd[0]/usr/txtNAME and the rest .text =
            ' "A=B". The rest is split only at the first "=", so the value keeps its own "=" and
            ' becomes A=B once the quotes are removed.
            Dim sw As String = words(i).Replace("session.findById(""", "")
            Dim isw() As String = sw.Split(New String() {""")"}, StringSplitOptions.None)
            Dim add() As String = isw(1).Split(New Char() {"="c}, 2)
            ' Any line feed left at the start of the line is removed from the identifier.
            Dim identifier As String = isw(0).Replace(vbLf, "").Trim
            Dim method As String = add(0)
            ' Drops the leading dot of the member access. The method text can still hold arguments
            ' at this point, as in selectItem "0001","Column1".
            method = method.Substring(1, method.Length - 1).Trim
            Dim value As String
            If add.Length > 1 Then
                value = add(1).Replace("""", "").Trim
                ' An assignment keeps no parameters, so Execute sets the property even to an empty
                ' value, as in `.text = ""`, which clears the field.
                param = New String() {}
            Else
                value = String.Empty
            End If
            ' Only lines without a value are split on a space into a method and comma-separated
            ' parameters, without their quotes as for values. A method call without a space keeps
            ' Param as a single empty string.
            If String.IsNullOrEmpty(value) Then
                ' Example: selectItem "0001","Column1" gives the method selectItem and the params
                ' 0001 and Column1. Text after a second space in the line is not kept.
                Dim par() As String = method.Split(" ")
                If par.Count > 1 Then
                    method = par(0)
                    param = par(1).Replace("""", "").Split(",")
                End If
            End If
            Dim pos As Integer = i - 14
            ' Offset and Length stay 0 for parsed commands.
            Dim offset As Integer
            Dim length As Integer
            Dim add2 As New GuiScriptCommand(pos, identifier, method, value, param, offset, length)
            ' caretPosition commands are dropped only when pRemoveCaretPosition is True. The
            ' replay already moves the caret back to 0 after each text assignment.
            If add2.Method = "caretPosition" And pRemoveCaretPosition Then
            Else
                Scripts(pScriptID).ScriptCommands.Add(add2)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Finds a GUI session and replays every matching script on it. It returns one report per
    ''' script run, or failure reports when no session or login is available.
    ''' </summary>
    Public Function Execute(ByVal pValue As String, parameters As List(Of clsParameter)) As List(Of ExecuteReport)
        Dim er As New List(Of ExecuteReport)
        Dim application As Object = Nothing
        Dim connection As Object = Nothing

        Dim loginNeeded As Boolean = False

        ' First attaches to the scripting engine of a running SAP GUI and takes its first
        ' connection. If that fails, it creates the scripting control and again takes the first
        ' connection.
        Try
            application = GetObject("SAPGUI").GetScriptingEngine
            connection = application.Children(0)
        Catch ex As Exception
            Try
                application = CreateObject("Sapgui.ScriptingCtrl.1")
                connection = application.Children(0)
            Catch exb As Exception
                ' Reached only when both attachments fail. With a system string and AutoLogin set,
                ' a new connection is opened and a login becomes required. If the control could
                ' not be created, application is Nothing, so the open throws and ends in the
                ' single SAPLogon problem report.
                If Not String.IsNullOrWhiteSpace(_systemString) Then
                    If _autoLogin Then
                        Try
                            connection = application.OpenConnection(_systemString, True)
                        Catch exc As Exception
                            er.Add(ExecuteReport.GuiScriptingFailureReport("SAPLogon problem. " & _systemString, Nothing, Nothing))
                            Return er
                        End Try
                        loginNeeded = True
                    Else
                        ' No Return follows, so connection stays Nothing and the session lookup
                        ' below adds a GUI_ERROR report after this one.
                        er.Add(ExecuteReport.GuiScriptingFailureReport("Auto-SAPLogon is not active.", Nothing, Nothing))
                    End If
                Else
                    er.Add(ExecuteReport.GuiScriptingFailureReport("SAPLogon not available.", Nothing, Nothing))
                    Return er
                End If
            End Try
        End Try
        ' Always takes the first session of the chosen connection.
        Dim session As Object
        Try
            session = connection.Children(0)
        Catch ex As Exception
            er.Add(ExecuteReport.GuiScriptingFailureReport("SAP GUI ERROR", ex, "GUI_ERROR"))
            Return er
        End Try
        ' Fills the user and password fields of the first window and sends virtual key 0 (Enter)
        ' to submit them. IsNothing lets an empty string through. LoginData is not read here.
        If loginNeeded And Not IsNothing(_loginName) And Not IsNothing(_loginPassword) Then
            session.findById("wnd[0]/usr/txtRSYST-BNAME").text = _loginName
            session.findById("wnd[0]/usr/pwdRSYST-BCODE").text = _loginPassword

            session.findById("wnd[0]").sendVKey(0)
        ElseIf loginNeeded Then
            er.Add(ExecuteReport.GuiScriptingFailureReport("Login was needed, but no login data were available.", Nothing, Nothing))
            Return er
        End If
        ' Program and screen number are read once, before any script runs, so a script that
        ' changes the screen does not change which later scripts match.
        Dim sessionInfo As Object = session.Info
        Dim transaction As String
        Dim screenNumber As String
        Dim scriptCounter As Integer = 0
        transaction = sessionInfo.Program
        screenNumber = sessionInfo.ScreenNumber
        ' All active matching scripts run in list order on the same session, not just the first.
        For i As Integer = 0 To Me.Scripts.Count - 1
            Dim acScript As GuiScript = Me.Scripts(i)
            Dim pc As Boolean
            ' Example: with CheckProgram set, Program ZPROG and the session on ZPROG, pc is True.
            ' InvertProgram then turns it into False, so the script runs on every other program
            ' instead. A disabled check always passes.
            If acScript.CheckProgram Then
                If transaction = acScript.Program Then
                    pc = True
                Else
                    pc = False
                End If
                If acScript.InvertProgram Then pc = Not pc
            Else
                pc = True
            End If
            Dim sn As Boolean
            If acScript.CheckScreenNumber Then
                If screenNumber = acScript.ScreenNumber Then
                    sn = True
                Else
                    sn = False
                End If
                If acScript.InvertScreenNumber Then sn = Not sn
            Else
                sn = True
            End If
            If acScript.Active AndAlso pc And sn Then
                scriptCounter += 1
                er.Add(Execute(pValue, parameters, Me.Scripts(i), session))
            End If
        Next
        ' When no script ran, a single unsuccessful report of type Ignore names the program and
        ' screen that matched nothing.
        If scriptCounter = 0 Then
            Dim ex As Exception = Nothing
            Dim exr As New ExecuteReport(False, ExecuteReport.ExecuteErrorType.Other, ExecuteReport.ErrorType2.Ignore, "No Skript found for " & transaction & "/" & screenNumber, ex)
            er.Add(exr)
        End If
        Return er
    End Function

    ''' <summary>
    ''' Replays one script in order on the given session and returns one report. The first failing
    ''' element lookup or call aborts the rest of the script and yields a GuiScripting Error report.
    ''' Otherwise the report reflects the status bar message left after the script.
    ''' </summary>
    Public Function Execute(ByVal pValue As String, parameters As List(Of clsParameter), pScript As GuiScript, ByRef pSapSession As Object) As ExecuteReport
        Dim e As ExecuteReport
        Dim t2 As ExecuteReport.ErrorType2
        Dim lastElement As String = String.Empty
        Dim st As String = ""
        Dim scn As String = ""
        Try
            For j As Integer = 0 To pScript.ScriptCommands.Count - 1
                Dim cElement As Object = Nothing
                ' A press whose first six identifier characters differ from those of the previous
                ' element, e.g. wnd[1] after wnd[0], is looked up first. If that lookup fails, the
                ' command is simply skipped, which makes a button in a window that may not appear
                ' optional. Within the same prefix there is no such tolerance.
                Try
                    Dim check As String = Left(pScript.ScriptCommands(j).Identifier, 6)
                    If pScript.ScriptCommands(j).Method = "press" AndAlso lastElement <> check Then
                        With pScript.ScriptCommands(j)
                            cElement = pSapSession.findById(.Identifier)
                        End With
                    End If
                Catch exP As Exception
                    Continue For
                End Try
                With pScript.ScriptCommands(j)
                    cElement = pSapSession.findById(.Identifier)
                End With
                ' Only commands that get past the lookup update the prefix, so a skipped press
                ' keeps the previous window as the reference.
                lastElement = Left(pScript.ScriptCommands(j).Identifier, 6)

                ' Parsed assignments have a Value or an empty Param, so they become property sets.
                ' Their Value goes through InsertDynamicValue2 with the command's own Offset and
                ' Length.
                If Not String.IsNullOrWhiteSpace(pScript.ScriptCommands(j).Value) OrElse pScript.ScriptCommands(j).Param.Length = 0 Then
                    CallByName(cElement, pScript.ScriptCommands(j).Method, CallType.Set, InsertDynamicValue2(pValue, pScript.ScriptCommands(j).Value, pScript.ScriptCommands(j).Offset, pScript.ScriptCommands(j).Length, parameters))
                    ' After text is set, the caret is moved to position 0, and any error from that
                    ' step is ignored.
                    Try
                        If pScript.ScriptCommands(j).Method = "text" Then
                            CallByName(cElement, "caretPosition", CallType.Set, "0")
                        End If
                    Catch exInner As Exception

                    End Try
                ElseIf pScript.ScriptCommands(j).Param.Length > 0 AndAlso Not String.IsNullOrWhiteSpace(pScript.ScriptCommands(j).Param(0)) Then
                    ' Each element of the substituted array is passed to the method as a separate
                    ' argument.
                    CallByName(cElement, pScript.ScriptCommands(j).Method, CallType.Method, InsertDynamicValues(pValue, pScript.ScriptCommands(j).Param, parameters))
                Else
                    ' Reached when Param's first element is blank, as for a recorded call without
                    ' arguments such as press. Any later parameters are not passed.
                    CallByName(cElement, pScript.ScriptCommands(j).Method, CallType.Method)
                End If
            Next
            ' Polls the status bar every 30 ms until it shows text or TimeOut seconds have passed.
            ' If it stays empty, the type and text stay empty too, and the script is reported as a
            ' success.
            Dim startTime As Date = Now
            Dim sb As String = ""
            Dim st2 As String = ""
            Dim sn As String = ""
            Dim mi As String = ""
            Do While sb.Length = 0
                Dim dNow As Date = Now
                Dim difference As TimeSpan = dNow.Subtract(startTime)
                If difference.TotalSeconds > Me.TimeOut Then
                    Exit Do
                End If
                sb = pSapSession.findById("wnd[0]/sbar").Text
                st2 = pSapSession.findById("wnd[0]/sbar").MessageType
                sn = pSapSession.findById("wnd[0]/sbar").MessageNumber
                mi = pSapSession.findById("wnd[0]/sbar").MessageID
                System.Threading.Thread.Sleep(30)

            Loop
            Dim oSession As Object = pSapSession.Info
            st = oSession.Program
            scn = oSession.ScreenNumber
            ' Example: message ID "ZZ ", type E and number 305 give the code ZZ:E305, and the text
            ' becomes ZZ:E305: followed by the message. This report is marked as not successful.
            If st2 = "E" Then
                Dim ec As String = mi.Trim & ":" & st2.ToUpper & sn
                sb = ec & ": " & sb
                e = New ExecuteReport(False, ExecuteReport.ExecuteErrorType.GuiScriptingExecuteFailure, ExecuteReport.ErrorType2.ErrorM, sb) With {.ErrorCode = ec, .Value = pValue, .GuiScriptDynpro = scn, .GuiScriptProgram = st}
            Else
                ' Every type other than E is marked successful, including W and A; the severity is
                ' carried only in the second error type. A type not listed here leaves t2 at its
                ' default.
                Select Case st2.ToUpper
                    Case ""
                        t2 = ExecuteReport.ErrorType2.Success
                    Case "S"
                        t2 = ExecuteReport.ErrorType2.Success
                    Case "I"
                        t2 = ExecuteReport.ErrorType2.Information
                    Case "W"
                        t2 = ExecuteReport.ErrorType2.Warning
                    Case "E"
                        t2 = ExecuteReport.ErrorType2.ErrorM
                    Case "A"
                        t2 = ExecuteReport.ErrorType2.Alarm
                End Select
                e = New ExecuteReport(True, ExecuteReport.ExecuteErrorType.GuiScriptingExecuteFailure, t2, sb) With {.ErrorCode = mi.Trim & ":" & st2.ToUpper & sn, .Value = pValue, .GuiScriptDynpro = scn, .GuiScriptProgram = st}
            End If
        Catch ex As Exception
            ' The session's program and screen are read again for the failure report. If that read
            ' also throws, the exception leaves this method.
            Dim sc As Object
            sc = pSapSession.Info
            st = sc.Program
            scn = sc.ScreenNumber
            e = ExecuteReport.GuiScriptingFailureReport("GuiScripting Error: " & ex.Message, ex, "SAPGUI", st, scn)
        End Try
        Return e
    End Function

    ''' <summary>
    ''' Expands each parameter with offset 0 and length -1; only property values use a command's own
    ''' Offset and Length. An empty array gives an empty result.
    ''' </summary>
    Private Function InsertDynamicValues(ByVal pValue As String, ByVal pToChange() As String, ByVal parameters As List(Of clsParameter)) As String()
        ' A new array, so the script keeps its placeholders for the next scan.
        Dim result(pToChange.Length - 1) As String
        For i As Integer = 0 To pToChange.Length - 1
            result(i) = InsertDynamicValue2(pValue, pToChange(i), 0, -1, parameters)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Expands one placeholder in pToChange against the scanned value pValue and the named
    ''' parameters. Any other text is returned unchanged, and any exception during expansion returns
    ''' eight asterisks instead.
    ''' </summary>
    Public Function KannRAUSInsertDynamicValue(ByVal pValue As String, ByVal pToChange As String, ByVal parameters As List(Of clsParameter), Optional ByVal pOffset As Integer = 0, Optional ByVal pLength As Integer = 0) As String
        Dim k As String

        Try
            If pToChange = "%VALUE%" Then
                k = pValue
            ElseIf substr(pToChange, 0, 5) = "%MEM:" Then
                Dim par As String
                ' Example: %MEM:Order% gives Order, cut after the five-character prefix and before
                ' the last character. The first parameter with exactly that name wins.
                par = pToChange.Substring(5, pToChange.Length - 6)
                For Each kc As clsParameter In parameters
                    If kc.ParameterName = par Then
                        Return kc.ParameterValue
                    End If
                Next
                ' An unknown name gives an empty string when the placeholder ends with %.
                ' Otherwise the text is returned as it stands.
                If pToChange.Substring(pToChange.Length - 1, 1) = "%" Then
                    k = ""
                Else
                    k = pToChange
                End If
            ElseIf pToChange = "%TIME%" Then
                ' The ':' in these custom formats is the culture's time separator, while the date
                ' formats use a literal '.' or no separator at all.
                k = Now.ToString("HH:mm:ss")
            ElseIf pToChange = "%DATE%" Then
                k = Now.ToString("dd.MM.yyyy")
            ElseIf pToChange = "%SDATE%" Then
                k = Now.ToString("yyyyMMdd")
            ElseIf pToChange.Length < 7 Then
                ' Text shorter than seven characters that is not a known placeholder is returned
                ' as it is.
                k = pToChange
            ElseIf substr(pToChange, 0, 7) = "%REGEX%" Then
                Dim regexString As String = substr(pToChange, 7, pToChange.Length - 7)
                ' With no positive length, or with a negative offset, the first match in the whole
                ' value is taken. No match gives an empty string.
                If pLength <= 0 Or pOffset < 0 Then
                    k = Regex.Match(pValue, regexString).Value
                Else
                    Dim vRegex As New Regex(regexString)
                    ' The window is cut at the end of the value: for a 10-character value, offset
                    ' 4 and length 20 search characters 4 to 9. An offset past the end gives a
                    ' negative length, which throws and returns the asterisks.
                    If pValue.Length < pOffset + pLength Then
                        pLength = pValue.Length - pOffset
                    End If
                    k = vRegex.Match(pValue, pOffset, pLength).Value
                End If
            ElseIf substr(pToChange, 0, 7) = "%REGEX:" Then
                Dim poscl As Integer = substr(pToChange, 7, pToChange.Length - 7).IndexOf("%")
                ' The text before the next % must be a whole number, as in %REGEX:1%; otherwise
                ' CInt throws and the asterisks are returned.
                Dim regexMatchNr As Integer = CInt(substr(pToChange, 7, poscl))
                Dim regexString As String = substr(pToChange, 8 + poscl, pToChange.Length - (8 + poscl))
                Dim m As MatchCollection
                ' Unlike %REGEX%, a window that reaches past the end of the value is not clamped
                ' here; the whole value is searched instead.
                If pLength <= 0 Or pOffset < 0 Or pValue.Length < pOffset + pLength Then
                    m = Regex.Matches(pValue, regexString)
                Else
                    ' The value is cut at offset plus length and then matched from the offset. For
                    ' a12b34c56 with offset 1 and length 5, the input becomes a12b34, and a digit
                    ' pattern matches 12 and 34.
                    pValue = pValue.Remove(pOffset + pLength)
                    Dim regex1 As New Regex(regexString)
                    m = regex1.Matches(pValue, pOffset)
                End If
                ' The number is a zero-based index into the matches, so 1 selects 34 in the
                ' example above. An index with no match throws and returns the asterisks.
                k = m(regexMatchNr).Value
            Else
                k = pToChange
            End If
        Catch ex As Exception
            k = "********"
        End Try

        Return k
    End Function

End Class
