' Holds the settings of one server endpoint: a name, a port kept as text, an end-of-transmission
' flag, credentials, a receive parameter and a list of send parameters. It has no behaviour of its
' own. Its SendParameters list is the type that CreateXmlDocumentFromString filters by Result to
' build reply documents. DisplayName gives WebServerName the label Name in a PropertyGrid.
Imports System.ComponentModel

<Serializable()>
Public Class clsWebServer
    Inherits XmlObject(Of clsWebServer)

#Region "Members"
    Private _webServerName As String
    ''' <summary>
    ''' Stored as a string, so any conversion to a number and its validation fall to the code that
    ''' reads it.
    ''' </summary>
    Private _port As String
    Private _useEndOfTransmission As Boolean
    Private _user As String
    Private _password As String
    Private _receiveParameter As String
    ''' <summary>
    ''' Initialised here, and again by the getter whenever it was set to Nothing, so SendParameters
    ''' never returns Nothing.
    ''' </summary>
    Private _sendParameters As New List(Of clsServerSendParameter)
#End Region

#Region "Properties"
    <DisplayName("Name")>
    Public Property WebServerName As String
        Get
            Return _webServerName
        End Get
        Set(value As String)
            _webServerName = value
        End Set
    End Property
    Public Property Port As String
        Get
            Return _port
        End Get
        Set(value As String)
            _port = value
        End Set
    End Property
    Public Property UseEndOfTransmission As Boolean
        Get
            Return _useEndOfTransmission
        End Get
        Set(value As Boolean)
            _useEndOfTransmission = value
        End Set
    End Property
    Public Property User As String
        Get
            Return _user
        End Get
        Set(value As String)
            _user = value
        End Set
    End Property
    Public Property Password As String
        Get
            Return _password
        End Get
        Set(value As String)
            _password = value
        End Set
    End Property
    Public Property ReceiveParameter As String
        Get
            Return _receiveParameter
        End Get
        Set(value As String)
            _receiveParameter = value
        End Set
    End Property
    Public Property SendParameters As List(Of clsServerSendParameter)
        Get
            If IsNothing(_sendParameters) Then
                _sendParameters = New List(Of clsServerSendParameter)
            End If
            Return _sendParameters
        End Get
        Set(value As List(Of clsServerSendParameter))
            _sendParameters = value
        End Set
    End Property
#End Region


End Class
