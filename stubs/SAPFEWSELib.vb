' Stand-in for SAP GUI Scripting (SAPFEWSELib, the scripting engine of a running SAP GUI): a host
' program, not rebuilt here. It holds the types and members ScanTX calls.
Namespace SAPFEWSELib
    Public Class GuiComponent
        Public Property Id As String = ""
        Public Property Name As String = ""
    End Class

    Public Class GuiVComponent
        Inherits GuiComponent
        Public Property Text As String = ""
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

        Public Function findById(id As String, Optional raise As Object = Nothing) As Object
            Throw New ArgumentException("The control could not be found by id: " & id)
        End Function
    End Class

    Public Class GuiConnection
        Inherits GuiComponent
        Public ReadOnly Property Children As New GuiComponentCollection
    End Class

    Public Class GuiApplication
        Inherits GuiComponent
        Public ReadOnly Property Children As New GuiComponentCollection

        Public Event CreateSession(Session As GuiSession)
        Public Event DestroySession(Session As GuiSession)
        Public Event [Error](ErrorId As Integer, Desc1 As String, Desc2 As String, Desc3 As String, Desc4 As String)
        Public Event IgnoreSession(SessionMainWindowHandle As Integer)
    End Class
End Namespace
