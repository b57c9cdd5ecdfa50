' Wraps a late-bound SAP.Functions COM object and its Connection to log on to an SAP system, track
' whether the session is live and pass both objects to other code. Logon data comes as a
' SapConfig, either given directly or loaded by GUID through XmlObject, and Connect copies six of
' its fields onto the connection before calling Logon. The cached _connected flag is set by each
' Connect overload that returns Boolean and by Disconnect, and IsConnected can refresh it with a
' throttled RFC_PING call. The nested SapConfig holds the persisted settings and offers static
' checks for emptiness, completeness and whether two configs reach the same connection.
Imports System.ComponentModel
Imports System.Xml.Serialization

Public Class Sap
    ''' <summary>
    ''' Declared without a type, so this field and _sapconnection are Object and every member call
    ''' on them is late-bound and resolved at run time.
    ''' </summary>
    Private _functioncontrol
    Private _sapconnection
    Private _client As String = String.Empty
    Private _user As String = String.Empty
    Private _password As String = String.Empty
    Private _language As String = String.Empty
    Private _hostname As String = String.Empty
    Private _systemnumber As String = String.Empty
    Private _connected As Boolean = False
    Private _config As SapConfig
    ''' <summary>
    ''' Ping interval, read once per instance through CPread under the key RFC_PING and converted
    ''' with CInt. Zero or less turns off the ping in IsConnected, and a positive N makes
    ''' RFC_PING_OK contact the system on every (N+1)th check.
    ''' </summary>
    Private _checkConnection As Integer = CInt(CPread("RFC_PING", 0))
    ''' <summary>
    ''' Counts checks since the last real ping; RFC_PING_OK resets it to 0 when it reaches
    ''' _checkConnection.
    ''' </summary>
    Private _checkConnectionN As Integer = 0

    Public Sub New()
        ' CreateObject throws if the SAP.Functions component can't be created, so constructing a
        ' Sap needs that COM component available on the machine.
        _functioncontrol = CreateObject("SAP.Functions")

        ' Every Connect overload configures and logs on this one object taken from the function
        ' control; Connection and Connection2 hand out the same reference.
        _sapconnection = _functioncontrol.Connection

    End Sub
    ''' <summary>
    ''' Holds the SapConfig given to the last Connect(SapConfig) call, or Nothing before one; the
    ''' parameterless Connect doesn't set it.
    ''' </summary>
    Public ReadOnly Property Config As SapConfig
        Get
            Return _config
        End Get
    End Property

    ''' <summary>
    ''' Loads the stored SapConfig with this GUID through XmlObject and logs on with it.
    ''' </summary>
    Public Function Connect(pGuid As Guid) As Boolean
        Dim tSapConfig As SapConfig = XmlObject(Of SapConfig).Load(pGuid)
        Return Connect(tSapConfig)
    End Function
    ''' <summary>
    ''' New Guid throws FormatException if the text isn't a valid GUID, so nothing is loaded and no
    ''' logon is tried.
    ''' </summary>
    Public Function Connect(pGuidString As String) As Boolean
        Dim tSapConfig As SapConfig = XmlObject(Of SapConfig).Load(New Guid(pGuidString))
        Return Connect(tSapConfig)
    End Function

    ''' <summary>
    ''' Stores the config, copies user, password, client, system number, application server and
    ''' language onto the connection, then logs on with the same Logon arguments as Connect(True).
    ''' This overload has no Try, so an exception from Logon reaches the caller and _connected keeps
    ''' its old value.
    ''' </summary>
    Public Function Connect(pSapConfig As SapConfig) As Boolean
        _config = pSapConfig
        _sapconnection.user = pSapConfig.SUser
        _sapconnection.password = pSapConfig.SapPassword
        _sapconnection.client = pSapConfig.Client
        _sapconnection.systemnumber = pSapConfig.SystemNumber
        _sapconnection.applicationserver = pSapConfig.ApplicationServer
        _sapconnection.language = pSapConfig.Language

        If _sapconnection.Logon(0, True) <> False Then
            _connected = True
            Return True
        Else
            _connected = False
            Return False
        End If
    End Function
    ''' <summary>
    ''' Logs on with Logon(0, False), the arguments Connect(False) uses, and on success builds a new
    ''' SapConfig from sixteen properties read back from the connection, password included, so the
    ''' result can be stored and passed to Connect(SapConfig) later. Returns Nothing on failure;
    ''' neither outcome changes _connected or Config.
    ''' </summary>
    Public Function Connect() As SapConfig
        If _sapconnection.Logon(0, False) <> False Then
            Dim tSapConfig As New SapConfig
            With tSapConfig
                .Client = _sapconnection.Client
                .ApplicationServer = _sapconnection.ApplicationServer
                .Destination = _sapconnection.Destination
                .GW = _sapconnection.GatewayHost
                .GWS = _sapconnection.GatewayService
                .GroupName = _sapconnection.GroupName
                .GroupSel = _sapconnection.GroupSelection
                .Host = _sapconnection.HostName
                .Language = _sapconnection.Language
                .Message = _sapconnection.MessageServer
                .SapPassword = _sapconnection.Password
                .Rout = _sapconnection.SAPRouter
                .System = _sapconnection.System
                .SystemId = _sapconnection.SystemId
                .SystemNumber = _sapconnection.SystemNumber
                .SUser = _sapconnection.User
            End With

            Return tSapConfig
        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' The silent flag becomes Logon's second argument. An ArgumentException shows its message and
    ''' falls through to the final Return False; any other exception returns False with no message.
    ''' Either way _connected is cleared.
    ''' </summary>
    Public Function Connect(silent As Boolean, Optional FromSavedData As Boolean = False) As Boolean
        Try
            If silent Then
                If _sapconnection.Logon(0, True) <> False Then
                    _connected = True
                    Return True
                Else
                    _connected = False
                    Return False
                End If
            Else
                If _sapconnection.Logon(0, False) <> False Then
                    _connected = True
                    Return True
                Else
                    _connected = False
                    Return False
                End If
            End If
        Catch ex As ArgumentException
            _connected = False
            MsgBox(ex.Message)
        Catch ex As Exception
            _connected = False
            Return False    'no error message
        End Try

        Return False
    End Function
    ''' <summary>
    ''' Logs off and clears the cached flag; the Boolean result is False in every case.
    ''' </summary>
    Public Function Disconnect() As Boolean
        _sapconnection.logoff()
        _connected = False
        Return False
    End Function


    ''' <summary>
    ''' Client, User, Password, Language, Hostname and Systemnumber only store strings in this
    ''' object; none of them is copied to the connection, which takes its values from a SapConfig in
    ''' Connect.
    ''' </summary>
    Public Property Client() As String
        Get
            Return _client
        End Get
        Set(value As String)
            _client = value
        End Set
    End Property
    Public Property User() As String
        Get
            Return _user
        End Get
        Set(value As String)
            _user = value
        End Set
    End Property
    Public Property Password() As String
        Get
            Return _password
        End Get
        Set(value As String)
            _password = value
        End Set
    End Property
    Public Property Language() As String
        Get
            Return _language
        End Get
        Set(value As String)
            _language = value
        End Set
    End Property
    Public Property Hostname() As String
        Get
            Return _hostname
        End Get
        Set(value As String)
            _hostname = value
        End Set
    End Property

    Public Property Systemnumber() As String
        Get
            Return _systemnumber
        End Get
        Set(value As String)
            _systemnumber = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the flag as last set, without any ping.
    ''' </summary>
    Public ReadOnly Property IsConnectedOld() As Boolean
        Get
            Return _connected
        End Get
    End Property
    ''' <summary>
    ''' With a positive ping interval the flag is refreshed through RFC_PING_OK, which on most calls
    ''' just returns the cached value; with zero or less the cached flag is returned as it is.
    ''' </summary>
    Public Function IsConnected() As Boolean
        If _checkConnection > 0 Then
            If RFC_PING_OK() Then
                _connected = True
            Else
                _connected = False
            End If
        End If

        Return _connected
    End Function
    ''' <summary>
    ''' While the counter is below _checkConnection it is incremented and the cached flag is
    ''' returned. With an interval of 3, calls one to three move the counter to 1, 2 and 3 and
    ''' return the cache, and the fourth resets it to 0 and runs RFC_PING.
    ''' </summary>
    Private Function RFC_PING_OK() As Boolean
        Try
            If _checkConnectionN < _checkConnection Then
                _checkConnectionN += 1
                Return _connected

            Else
                _checkConnectionN = 0

            End If

            ' Adds RFC_PING to the function control and calls it. A failed call shows the
            ' exception text and returns False, a Nothing from Add logs the connection off and
            ' returns False, and any exception also returns False.
            Dim tResult = _functioncontrol.Add("RFC_PING")
            If Not IsNothing(tResult) Then
                If tResult.Call = False Then
                    MsgBox(CStr(tResult.Exception), , "Result")
                    Return False
                Else
                    Return True
                End If
            Else
                _functioncontrol.connection.Logoff()
            End If
            Return False

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Connection and Connection2 return the same late-bound connection object.
    ''' </summary>
    Public ReadOnly Property Connection() As Object
        Get
            Return _sapconnection
        End Get
    End Property
    Public ReadOnly Property Connection2() As Object
        Get
            Return _sapconnection
        End Get
    End Property

    ''' <summary>
    ''' The SAP.Functions object created in the constructor, for callers that add and call their own
    ''' functions over this connection.
    ''' </summary>
    Public ReadOnly Property FunctionControl As Object
        Get
            Return _functioncontrol
        End Get
    End Property

    ''' <summary>
    ''' Persisted connection settings; inheriting XmlObject(Of SapConfig) gives the Load by GUID
    ''' used above. All fields start as Nothing, which IsEmpty relies on.
    ''' </summary>
    Public Class SapConfig
        Inherits XmlObject(Of Sap.SapConfig)
        Private _configName As String
        Private _location As String
        Private _client As String
        Private _applicationServer As String
        Private _destination As String
        Private _gw As String
        Private _gws As String
        Private _groupName As String
        Private _groupSel As String
        Private _host As String
        Private _language As String
        Private _message As String
        Private _sappassword As String
        Private _rout As String
        Private _sys As String
        Private _sysId As String
        Private _sysNum As String
        Private _sUser As String

        Public Property ConfigName() As String
            Get
                Return _configName
            End Get
            Set(value As String)
                _configName = value
            End Set
        End Property
        Public Property Location() As String
            Get
                Return _location
            End Get
            Set(value As String)
                _location = value
            End Set
        End Property
        Public Property Client() As String
            Get
                Return _client
            End Get
            Set(value As String)
                _client = value
            End Set
        End Property
        Public Property ApplicationServer() As String
            Get
                Return _applicationServer
            End Get
            Set(value As String)
                _applicationServer = value
            End Set
        End Property
        Public Property Destination() As String
            Get
                Return _destination
            End Get
            Set(value As String)
                _destination = value
            End Set
        End Property
        Public Property GW() As String
            Get
                Return _gw
            End Get
            Set(value As String)
                _gw = value
            End Set
        End Property
        Public Property GWS() As String
            Get
                Return _gws
            End Get
            Set(value As String)
                _gws = value
            End Set
        End Property
        Public Property GroupName() As String
            Get
                Return _groupName
            End Get
            Set(value As String)
                _groupName = value
            End Set
        End Property
        Public Property GroupSel() As String
            Get
                Return _groupSel
            End Get
            Set(value As String)
                _groupSel = value
            End Set
        End Property
        Public Property Host() As String
            Get
                Return _host
            End Get
            Set(value As String)
                _host = value
            End Set
        End Property
        Public Property Language() As String
            Get
                Return _language
            End Get
            Set(value As String)
                _language = value
            End Set
        End Property
        Public Property Message() As String
            Get
                Return _message
            End Get
            Set(value As String)
                _message = value
            End Set
        End Property
        ''' <summary>
        ''' Browsable(False) only hides the password from property grids; it does not keep it out of
        ''' XML serialization.
        ''' </summary>
        <Browsable(False)>
        Public Property SapPassword() As String
            Get
                Return _sappassword
            End Get
            Set(value As String)
                _sappassword = value
            End Set
        End Property
        Public Property Rout() As String
            Get
                Return _rout
            End Get
            Set(value As String)
                _rout = value
            End Set
        End Property
        Public Property System() As String
            Get
                Return _sys
            End Get
            Set(value As String)
                _sys = value
            End Set
        End Property
        Public Property SystemId() As String
            Get
                Return _sysId
            End Get
            Set(value As String)
                _sysId = value
            End Set
        End Property
        Public Property SystemNumber() As String
            Get
                Return _sysNum
            End Get
            Set(value As String)
                _sysNum = value
            End Set
        End Property
        Public Property SUser() As String
            Get
                Return _sUser
            End Get
            Set(value As String)
                _sUser = value
            End Set
        End Property
        ''' <summary>
        ''' True only when all sixteen settings are Nothing; an empty string counts as set, and
        ''' ConfigName and Location are not checked. A Nothing argument makes the With block throw
        ''' NullReferenceException.
        ''' </summary>
        Public Shared Function IsEmpty(pSapConfig As SapConfig) As Boolean
            With pSapConfig
                Dim iClient As Boolean = IsNothing(.Client)
                Dim iApplicationServer As Boolean = IsNothing(.ApplicationServer)
                Dim iDestination As Boolean = IsNothing(.Destination)
                Dim iGW As Boolean = IsNothing(.GW)
                Dim iGWS As Boolean = IsNothing(.GWS)
                Dim iGroupName As Boolean = IsNothing(.GroupName)
                Dim iGroupSel As Boolean = IsNothing(.GroupSel)
                Dim iHost As Boolean = IsNothing(.Host)
                Dim iLanguage As Boolean = IsNothing(.Language)
                Dim iMessage As Boolean = IsNothing(.Message)
                Dim iPassword As Boolean = IsNothing(.SapPassword)
                Dim iRout As Boolean = IsNothing(.Rout)
                Dim iSystem As Boolean = IsNothing(.System)
                Dim iSystemId As Boolean = IsNothing(.SystemId)
                Dim iSystemNumber As Boolean = IsNothing(.SystemNumber)
                Dim isUser As Boolean = IsNothing(.SUser)

                If iClient And
                   iApplicationServer And
                    iDestination And
                    iGW And
                    iGWS And
                    iGroupName And
                    iGroupSel And
                    iHost And
                    iLanguage And
                    iMessage And
                    iPassword And
                    iRout And
                    iSystem And
                    iSystemId And
                    iSystemNumber And
                    isUser Then
                    Return True
                Else
                    Return False
                End If
            End With
        End Function
        ''' <summary>
        ''' Requires the six values Connect(SapConfig) copies onto the connection to be non-blank;
        ''' for example SUser set to three spaces fails, because IsNullOrWhiteSpace treats
        ''' whitespace-only text as blank.
        ''' </summary>
        Public Shared Function IsValid(pSapConfig As SapConfig) As Boolean
            With pSapConfig
                Dim iUser As Boolean = Not String.IsNullOrWhiteSpace(.SUser)
                Dim iPassword As Boolean = Not String.IsNullOrWhiteSpace(.SapPassword)
                Dim iClient As Boolean = Not String.IsNullOrWhiteSpace(.Client)
                Dim iSystemNumber As Boolean = Not String.IsNullOrWhiteSpace(.SystemNumber)
                Dim iApplicationServer As Boolean = Not String.IsNullOrWhiteSpace(.ApplicationServer)
                Dim isLanguage As Boolean = Not String.IsNullOrWhiteSpace(.Language)

                If iUser _
                    AndAlso iPassword _
                    AndAlso iClient _
                    AndAlso iSystemNumber _
                    AndAlso iApplicationServer _
                    AndAlso isLanguage Then
                    Return True
                Else
                    Return False
                End If
            End With
        End Function
        ''' <summary>
        ''' Two configs count as the same connection when application server, system ID, user and
        ''' client match; password and language are ignored. VB string = treats Nothing and "" as
        ''' equal, so a field that is Nothing in one config and empty in the other still matches.
        ''' </summary>
        Public Shared Function CheckForEqualConnection(pSapConfig1 As Sap.SapConfig, pSapConfig2 As Sap.SapConfig) As Boolean
            If pSapConfig1.ApplicationServer = pSapConfig2.ApplicationServer And pSapConfig1.SystemId = pSapConfig2.SystemId And pSapConfig1.SUser = pSapConfig2.SUser And pSapConfig1.Client = pSapConfig2.Client Then
                Return True
            Else
                Return False
            End If
        End Function
    End Class

End Class
