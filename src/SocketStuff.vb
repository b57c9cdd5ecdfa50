Imports System.Net.Sockets
Imports System.Net
Imports System.Text
Friend Class SocketStuff

#Region "Callbacks"
    Friend Delegate Sub AntwortEvent(sender As Object, e As AntwortEventArgs)
    Public Event OnAntwort As AntwortEvent
#End Region

#Region "Objekt Eigenschaften"
    Private m_IpAdresse As String
    Private m_Port As Integer
    ''' <summary>
    ''' Holds only the connection of the current SendString call; each call creates a new client,
    ''' and the Finally block closes it on every path.
    ''' </summary>
    Private m_TcpClient As TcpClient
    Public Property IPAdresse As String
        Get
            Return m_IpAdresse
        End Get
        Set(value As String)
            m_IpAdresse = value
        End Set
    End Property
    Public Property Port As Integer
        Get
            Return m_Port
        End Get
        Set(value As Integer)
            m_Port = value
        End Set
    End Property
    ''' <summary>
    ''' Set only through SetError and never cleared on success, so it keeps the last failure message
    ''' even after later calls succeed.
    ''' </summary>
    Private m_LastError As String
    Public ReadOnly Property LetzterFehler As String
        Get
            Return m_LastError
        End Get
    End Property
#End Region

    Public Sub New()

    End Sub
    Public Sub New(pIPAdresse As String, pPort As Integer)
        m_IpAdresse = pIPAdresse
        m_Port = pPort
    End Sub

    ''' <summary>
    ''' Returns False so callers can record the message and report failure in one statement, as in
    ''' Return SetError(...).
    ''' </summary>
    Private Function SetError(pFehlermeldung As String) As Boolean
        m_LastError = pFehlermeldung
        Return False
    End Function
    ''' <summary>
    ''' Checks the IP address, then the port, then the text, and the first one missing sets the
    ''' error message. Port 0 counts as unset. Otherwise it opens a fresh connection, writes the
    ''' ASCII bytes, reads one reply, raises OnAntwort with the sent text and the reply, and returns
    ''' True.
    ''' </summary>
    Public Function SendString(pText As String) As Boolean
        Dim m_readbytes(1023) As [Byte]
        If String.IsNullOrEmpty(m_IpAdresse) Then
            Return SetError("No IP Address specified")
        ElseIf m_Port = 0 Then
            Return SetError("No port number specified")
        ElseIf String.IsNullOrEmpty(pText) Then
            Return SetError("No input to be transmitted")
        Else
            Try
                ' Lass es uns versuchen Daten zu unserem Socket-Server posten
                Dim m_Bytes() As Byte = System.Text.Encoding.ASCII.GetBytes(pText)
                ' die hier wegen dies ist ein Überlauf
                'in einem try / catch untergebracht Block, so dass wir benachrichtigt werden wenn die Verbindung verweigert wird

                m_TcpClient = New TcpClient(m_IpAdresse, m_Port)
                ' If the server sends nothing within 2000 ms, Read throws, control reaches the
                ' Catch, SendString returns False and OnAntwort is not raised.
                m_TcpClient.ReceiveTimeout = 2000
                Dim NwStream As NetworkStream = m_TcpClient.GetStream()

                ' Wir finden serverseitig wird ein Byte brauchen um die Daten zu writedata 
                NwStream.Write(m_Bytes, 0, pText.Length)

                ' A single Read fills at most 1024 bytes, so only the first chunk of a longer or
                ' split reply reaches the event. If the server closes without data, bytesRead is 0
                ' and Antwort is empty.
                Dim bytesRead As Integer = NwStream.Read(m_readbytes, 0, m_readbytes.Length)
                NwStream.Close()
                m_TcpClient.Close()
                ' The event is raised inside the Try, so an exception thrown by a handler is
                ' caught below and SendString returns False.
                RaiseEvent OnAntwort(Me, New AntwortEventArgs(pText, System.Text.Encoding.ASCII.GetString(m_readbytes, 0, bytesRead)))
            Catch ex As Exception
                ' The inner exception's message wins when there is one; a Nothing message becomes
                ' an empty string.
                Return SetError(If(ex.InnerException Is Nothing, If(ex.Message, ""), ex.InnerException.Message))
            Finally
                If m_TcpClient IsNot Nothing Then m_TcpClient.Close()
            End Try
            Return True
        End If
    End Function

#Region "Antwort"
    Friend Class AntwortEventArgs
        Inherits EventArgs

        Public Barcode As String
        Public Antwort As String
        Public IsOK As Boolean
        Private m_Server_OnAntwort As Action(Of Object, AntwortEventArgs)
        Public Sub New(m_Server_OnAntwort As Action(Of Object, AntwortEventArgs))
            Me.m_Server_OnAntwort = m_Server_OnAntwort
        End Sub
        Public Sub New(pBarcode As String, pAntwort As String)
            Barcode = pBarcode
            Antwort = pAntwort
            ' The reply must be exactly "OK", case-sensitive; a reply of "OK" followed by a line
            ' break gives IsOK = False.
            IsOK = (pAntwort = "OK")
        End Sub
    End Class
#End Region

    Private Function IsRegExp(pText As String, pRegExp As String) As Boolean
        Dim m_Matcher As New Text.RegularExpressions.Regex(pRegExp)
        Return m_Matcher.IsMatch(pText, 0)
    End Function
    Public Function IsIPv4(pText As String) As Boolean
        Return IsRegExp(pText, "^([01]?\d\d?|2[0-4]\d|25[0-5])\.([01]?\d\d?|2[0-4]\d|25[0-5])\." &
                "([01]?\d\d?|2[0-4]\d|25[0-5])\.([01]?\d\d?|2[0-4]\d|25[0-5])$")
    End Function
    ''' <summary>
    ''' Returns the input unchanged when it already looks like IPv4 or when the lookup fails or
    ''' yields no addresses; otherwise returns the first IPv4 address found.
    ''' </summary>
    Public Function ResolveDNS(pDNS As String) As String
        ' Eingangsparameter Prüfen und wenn notwendig auflösen
        If IsIPv4(pDNS) Then
            Return pDNS
        End If
        ' Für eine ping-Abfrage kompatibles Ergebnis zu erhalten, wobei die Pings auch mit der IP adresse abgesetzt werden, daher Indirekt die Auflösung des DNS
        Dim m_Entry As IPHostEntry
        Try
            m_Entry = Dns.GetHostEntry(pDNS)
        Catch
            Return pDNS
        End Try
        If m_Entry Is Nothing Then
            Return pDNS
        End If
        If m_Entry.AddressList Is Nothing Then
            Return pDNS
        End If
        If m_Entry.AddressList.Length = 0 Then
            Return pDNS
        End If
        ' The order of AddressList decides the result, and IPv6 entries are skipped; if none is
        ' IPv4, the input name comes back.
        For Each m_IPAddress As IPAddress In m_Entry.AddressList
            If IsIPv4(m_IPAddress.ToString) Then
                Return m_IPAddress.ToString
            End If
        Next
        Return pDNS
    End Function

End Class
