' Stand-in for SAP GUI Scripting (SAPFEWSELib, the scripting engine of a running SAP GUI, reached
' through GetObject("SAPGUI") or CreateObject("Sapgui.ScriptingCtrl.1")): a host program, not
' rebuilt here. It holds the types and members ScanTX calls, keeps plain in-memory state (one
' connection with one session, the components findById hands out, a status bar) and writes each call
' it receives to standard output. SapStandIn.Command sets its state (also read from standard input).

Namespace SAPFEWSELib
    Public Class GuiComponent
        Public Property Id As String = ""
        Public Property Name As String = ""
    End Class

    ''' <summary>
    ''' A screen element: keeps what a script writes into it and reports the calls it gets.
    ''' </summary>
    Public Class GuiVComponent
        Inherits GuiComponent
        Private _text As String = ""
        Private _caretPosition As Integer
        Friend Session As GuiSession

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                SapStandIn.Print(Id & ".text = """ & value & """")
                _text = value
            End Set
        End Property

        Public Property caretPosition As Integer
            Get
                Return _caretPosition
            End Get
            Set(value As Integer)
                SapStandIn.Print(Id & ".caretPosition = " & value)
                _caretPosition = value
            End Set
        End Property

        Public Sub press()
            SapStandIn.Print(Id & ".press")
        End Sub

        Public Sub sendVKey(vKey As Integer)
            SapStandIn.Print(Id & ".sendVKey " & vKey)
        End Sub

        Public Sub doubleClickNode(pNodeKey As String)
            SapStandIn.Print(Id & ".doubleClickNode """ & pNodeKey & """")
        End Sub

        Public Sub maximize()
            SapStandIn.Print(Id & ".maximize")
        End Sub

        ''' <summary>
        ''' Moves the focus here; the session tells its FocusChanged listeners.
        ''' </summary>
        Public Sub setFocus()
            SapStandIn.Print(Id & ".setFocus")
            Session.OnFocusChanged(Me)
        End Sub

        ''' <summary>
        ''' What the SAP user types, not a call from a script.
        ''' </summary>
        Friend Sub Type(pText As String)
            _text = pText
        End Sub
    End Class

    Public Class GuiStatusbar
        Inherits GuiVComponent
        Public Property MessageType As String = ""
        Public Property MessageId As String = ""
        Public Property MessageNumber As String = ""
    End Class

    Public Class GuiComponentCollection
        Implements IEnumerable
        Private ReadOnly _items As New List(Of Object)
        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Object
            Get
                Return _items(index)
            End Get
        End Property
        Public Sub Add(item As Object)
            _items.Add(item)
        End Sub
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function
    End Class

    Public Class GuiSessionInfo
        Public Property Program As String = ""
        Public Property ScreenNumber As Integer
        Public Property SystemName As String = ""
    End Class

    Public Class GuiSession
        Inherits GuiComponent
        Private ReadOnly _components As New Dictionary(Of String, GuiVComponent)
        Public ReadOnly Property Info As New GuiSessionInfo
        Public ReadOnly Property Children As New GuiComponentCollection

        Public Event Activated(Session As GuiSession)
        Public Event Change(Session As GuiSession, Component As GuiComponent, CommandArray As Object)
        Public Event Destroy(Session As GuiSession)
        Public Event [Error](Session As GuiSession, ErrorId As Integer, Desc1 As String, Desc2 As String, Desc3 As String, Desc4 As String)
        Public Event FocusChanged(Session As GuiSession, NewFocusedControl As GuiVComponent)
        Public Event AutomationFCode(Session As GuiSession, FunctionCode As String)
        Public Event ContextMenu(Session As GuiSession, Component As GuiVComponent)
        Public Event StartRequest(Session As GuiSession)
        Public Event Hit(Session As GuiSession, Component As GuiComponent, InnerObject As String)
        Public Event ProgressIndicator(Percentage As Integer, Text As String)
        Public Event HistoryOpened(Session As GuiSession, NewFocusedControl As GuiVComponent)
        Public Event EndRequest(Session As GuiSession)

        Public Sub New(pId As String)
            Id = pId
            _components("wnd[0]/sbar") = New GuiStatusbar With {.Id = Id & "/wnd[0]/sbar", .Name = "sbar", .Session = Me}
        End Sub

        ''' <summary>
        ''' Takes ids relative to the session ("wnd[0]/usr/txtX") or absolute ones; an element not
        ''' seen before is created.
        ''' </summary>
        Public Function findById(id As String, Optional raise As Object = Nothing) As Object
            SapStandIn.Print(Me.Id & ".findById(""" & id & """)")
            Return Component(id)
        End Function

        Friend Function Component(id As String) As GuiVComponent
            Dim key As String = id.Substring(Math.Max(0, id.IndexOf("wnd[")))
            If Not _components.ContainsKey(key) Then
                _components(key) = New GuiVComponent With {.Id = Me.Id & "/" & key, .Name = key.Split("/"c).Last(), .Session = Me}
            End If
            Return _components(key)
        End Function

        Friend Sub OnFocusChanged(pComponent As GuiVComponent)
            RaiseEvent FocusChanged(Me, pComponent)
        End Sub
    End Class

    Public Class GuiConnection
        Inherits GuiComponent
        Public ReadOnly Property Children As New GuiComponentCollection

        Public Sub New(pId As String)
            Id = pId
        End Sub

        Friend Function AddSession() As GuiSession
            Dim session As New GuiSession(Id & "/ses[" & Children.Count & "]")
            Children.Add(session)
            Return session
        End Function
    End Class

    Public Class GuiApplication
        Inherits GuiComponent
        Public ReadOnly Property Children As New GuiComponentCollection

        Public Event CreateSession(Session As GuiSession)
        Public Event DestroySession(Session As GuiSession)
        Public Event [Error](ErrorId As Integer, Desc1 As String, Desc2 As String, Desc3 As String, Desc4 As String)
        Public Event IgnoreSession(SessionMainWindowHandle As Integer)

        Public Sub New()
            Id = "/app"
        End Sub

        ''' <summary>
        ''' Opens the SAP Logon entry pDescription: a new connection with one session.
        ''' </summary>
        Public Function OpenConnection(pDescription As String, Optional pSync As Boolean = True) As GuiConnection
            SapStandIn.Print("OpenConnection(""" & pDescription & """, " & pSync & ")")
            Dim connection As New GuiConnection(Id & "/con[" & Children.Count & "]") With {.Name = pDescription}
            Children.Add(connection)
            connection.AddSession()
            Return connection
        End Function
    End Class

    ''' <summary>
    ''' The scripting control: an application of its own, with no connection until one is opened.
    ''' </summary>
    <Runtime.InteropServices.ProgId("Sapgui.ScriptingCtrl.1")>
    Public Class GuiScriptingCtrl
        Inherits GuiApplication

        Public Sub New()
            SapStandIn.Print("CreateObject(""Sapgui.ScriptingCtrl.1"")")
        End Sub
    End Class
End Namespace

''' <summary>
''' The entry SAP GUI registers in the running object table as "SAPGUI".
''' </summary>
Public Class SapGuiRotEntry
    Public Function GetScriptingEngine() As SAPFEWSELib.GuiApplication
        SapStandIn.Print("GetScriptingEngine")
        Return SapStandIn.Application
    End Function
End Class

''' <summary>
''' Binds the program's unqualified GetObject calls (COM's running object table is not there).
''' </summary>
Public Module SapGuiObjects
    Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        SapStandIn.Print("GetObject(""" & PathName & """)")
        If PathName = "SAPGUI" Then Return New SapGuiRotEntry
        Throw New Exception("Cannot create ActiveX component.")
    End Function
End Module

''' <summary>
''' State and output of the SAP stand-ins. Each line a run writes is one call that reached "SAP".
''' Command lines (from tests, from the environment variable SAP_STANDIN separated by ";", or from
''' standard input when it is redirected) act as the SAP user:
''' "screen PROGRAM NUMBER", "focus ID [TEXT]", "sbar TYPE ID NUMBER [TEXT]", "message TYPE ID
''' NUMBER [V1 [V2 [V3 [V4]]]]" (one more message a batch input answers with; "message" alone clears
''' them), "session" (one more session on the first connection), "logon USER PASSWORD CLIENT SYSNR
''' SERVER LANGUAGE" (the SAP Logon entry the interactive logon answers with), "reset".
''' </summary>
Public Class SapStandIn
    Private Shared ReadOnly _lock As New Object
    Private Shared _application As SAPFEWSELib.GuiApplication
    Private Shared _lastLine As String
    Private Shared _repeats As Integer

    Shared Sub New()
        For Each lLine In Split(If(Environment.GetEnvironmentVariable("SAP_STANDIN"), ""), ";")
            If lLine.Trim() <> "" Then Command(lLine)
        Next
        If Console.IsInputRedirected Then
            Dim reader As New Threading.Thread(Sub()
                                                   Dim line As String = Console.ReadLine()
                                                   Do Until line Is Nothing
                                                       Command(line)
                                                       line = Console.ReadLine()
                                                   Loop
                                               End Sub)
            reader.IsBackground = True
            reader.Start()
        End If
    End Sub

    Public Shared ReadOnly Property Application As SAPFEWSELib.GuiApplication
        Get
            SyncLock _lock
                If _application Is Nothing Then
                    _application = New SAPFEWSELib.GuiApplication
                    Dim connection As New SAPFEWSELib.GuiConnection("/app/con[0]")
                    _application.Children.Add(connection)
                    connection.AddSession()
                End If
                Return _application
            End SyncLock
        End Get
    End Property

    Private Shared ReadOnly Property Session As SAPFEWSELib.GuiSession
        Get
            Return Application.Children(0).Children(0)
        End Get
    End Property

    ''' <summary>
    ''' Writes one line; a line equal to the one before is only counted.
    ''' </summary>
    Public Shared Sub Print(pLine As String)
        SyncLock _lock
            If pLine = _lastLine Then
                _repeats += 1
                Return
            End If
            If _repeats > 0 Then Console.WriteLine("SAP  (last line " & _repeats & " more times)")
            Console.WriteLine("SAP  " & pLine)
            _lastLine = pLine
            _repeats = 0
        End SyncLock
    End Sub

    Public Shared Sub Command(pLine As String)
        Dim words As String() = pLine.Trim().Split(" "c)
        Dim rest = Function(i As Integer) String.Join(" ", words.Skip(i))
        Select Case words(0)
            Case "screen"
                Session.Info.Program = words(1)
                Session.Info.ScreenNumber = CInt(words(2))
            Case "focus"
                Dim component As SAPFEWSELib.GuiVComponent = Session.Component(words(1))
                If words.Length > 2 Then component.Type(rest(2))
                Session.OnFocusChanged(component)
            Case "sbar"
                Dim bar As SAPFEWSELib.GuiStatusbar = Session.Component("wnd[0]/sbar")
                bar.MessageType = words(1)
                bar.MessageId = words(2)
                bar.MessageNumber = words(3)
                bar.Type(rest(4))
            Case "message"
                If words.Length < 4 Then SAPFunctionsOCX.SAPFunction.Messages.Clear() Else SAPFunctionsOCX.SAPFunction.Messages.Add(words.Skip(1).Take(7).ToArray())
            Case "session"
                DirectCast(Application.Children(0), SAPFEWSELib.GuiConnection).AddSession()
            Case "logon"
                SAPFunctionsOCX.Connection.LogonEntry = words.Skip(1).ToArray()
            Case "reset"
                SyncLock _lock
                    _application = Nothing
                    _lastLine = Nothing
                    _repeats = 0
                End SyncLock
                SAPFunctionsOCX.Connection.LogonEntry = Nothing
                SAPFunctionsOCX.SAPFunction.Messages.Clear()
        End Select
    End Sub
End Class
