Imports ModuleWebService
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Threading
Imports System.Text


Public Class SocketListener
    Implements ModuleWebService.IDataListener, IDisposable
    Public Class StateObject
        ' Client  socket.
        Public workSocket As Socket = Nothing
        ' Size of receive buffer.
        Public Const BufferSize As Integer = 1024
        ' Receive buffer.
        Public buffer(BufferSize - 1) As Byte
        ' Received data string.
        Public sb As New StringBuilder
    End Class
    Friend Event BarcodeScanned As ModuleWebService.BarcodeEvent
    Friend Event OnAnfrage As ModuleWebService.AnfrageEvent
    Private Event IDataListener_BarcodeScanned As ModuleWebService.BarcodeEvent Implements ModuleWebService.IDataListener.BarcodeScanned
    Private Event IDataListener_OnAnfrage As ModuleWebService.AnfrageEvent Implements ModuleWebService.IDataListener.OnAnfrage

    ' Thread signal.
    Private allDone As New ManualResetEvent(False)
    Private m_ListenThread As Thread
    Private m_SocketListener As Socket
    Private m_Running As Boolean
    Private m_WartenAufEndezeichen As Boolean
    Private m_Endezeichen As Char
    Private m_Anfragen As List(Of String)

    Public WriteOnly Property Endezeichen As Char
        Set(value As Char)
            m_WartenAufEndezeichen = True
            m_Endezeichen = value
        End Set
    End Property
    Public Function cf(pPort As Integer, pUseEndChar As Boolean) As Boolean
        Dim m_LocalEndPoint = New IPEndPoint(GetIPAdress(), pPort)
        m_SocketListener = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
        m_Anfragen = New List(Of String)
        m_WartenAufEndezeichen = pUseEndChar
        m_Endezeichen = Chr(13)
        Try
            m_SocketListener.Bind(m_LocalEndPoint)
        Catch ex As Exception
            MessageBox.Show("Error: The Port is in use allready. " + ex.Message)
            Return False
        End Try

        Return True
    End Function
    Private Sub StartListen()
        ' Jetzt lauschen wir auf eingehende verbindungen 
        Dim m_byBuff As Byte() = New [Byte](1023) {}
        m_Running = True
        Try
            m_SocketListener.Listen(2)
            ' Dies Schleife ist damit wir auf immer lauschen
            While m_Running
                allDone.Reset()
                m_SocketListener.BeginAccept(AddressOf AcceptCallback, m_SocketListener)
                allDone.WaitOne()
            End While
            m_SocketListener.Shutdown(SocketShutdown.Both)
            m_SocketListener.Disconnect(True)
            m_SocketListener.Close()
        Catch ex As Exception
        End Try

    End Sub 'StartListen
    Private Sub AcceptCallback(ar As IAsyncResult)
        Try
            ' Jetzt werden wir Clients akzeptieren

            ' Signal das Hauptfaden fortfahren kann
            allDone.Set()

            ' Jetzt holen wir den Stecker pro Bindung
            Dim m_Listener As Socket = DirectCast(ar.AsyncState, Socket)
            Dim m_Handler As Socket = m_Listener.EndAccept(ar)
            ' Was sieht das Objekt an, sendet dazu
            Dim state As New StateObject
            state.workSocket = m_Handler
            m_Handler.BeginReceive(state.buffer, 0, StateObject.BufferSize, SocketFlags.None, AddressOf ReadCallback, state)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ReadCallback(ar As IAsyncResult)
        Try
            Dim content As String = String.Empty

            ' Das StateObject un die Bindung herausrücken
            Dim state As StateObject = DirectCast(ar.AsyncState, StateObject)
            Dim handler As Socket = state.workSocket

            'Wir lesen Daten vom Client-Socket
            Dim bytesRead As Integer = handler.EndReceive(ar)

            If bytesRead > 0 Then
                If state.buffer(0) = Nothing Then
                    state.sb.Append(System.Text.Encoding.BigEndianUnicode.GetString(state.buffer, 0, bytesRead))
                Else
                    state.sb.Append(System.Text.Encoding.ASCII.GetString(state.buffer, 0, bytesRead))
                End If

                content = state.sb.ToString()
                If m_WartenAufEndezeichen Then
                    If content.IndexOf(m_Endezeichen) > -1 Then
                        'Wir haben das Endezeichen so entfernen wir es
                        content = content.Substring(0, content.IndexOf(m_Endezeichen))
                    Else
                        ' Wir haben noch kein Endezeichen also lesen wir noch ein wenig weiter
                        handler.BeginReceive(state.buffer, 0, StateObject.BufferSize, SocketFlags.None, AddressOf ReadCallback, state)
                        Return
                    End If
                End If
                '@################################################################################################################
                '@ Hier ist der Endpunkt wo man das Ergebnis oder die Daten abrufen kann. Oben sind die Fehlersuchen usw. weggelaufen
                StringErhalten(handler, content)
                state.sb = New System.Text.StringBuilder
                handler.BeginReceive(state.buffer, 0, StateObject.BufferSize, SocketFlags.None, AddressOf ReadCallback, state)
            End If
        Catch ex As Exception
        End Try
    End Sub 'ReadCallback
    Private Sub StringErhalten(pSocket As Socket, pText As String)
        If IsAnfrage(pText) Then
            RaiseEvent OnAnfrage(Me, New ModuleWebService.AnfrageEventArgs(pSocket, pText))
            RaiseEvent IDataListener_OnAnfrage(Me, New ModuleWebService.AnfrageEventArgs(pSocket, pText))
        Else
            RaiseEvent BarcodeScanned(Me, New ModuleWebService.BarcodeEventArgs(pText), pSocket)
            RaiseEvent IDataListener_BarcodeScanned(Me, New ModuleWebService.BarcodeEventArgs(pText), pSocket)
        End If
    End Sub
    Private Function IsAnfrage(pText As String) As Boolean
        Return m_Anfragen.Contains(pText)
    End Function
    Public Sub SendString(pSocket As Object, pText As String) Implements ModuleWebService.IDataListener.SendString
        If TypeOf (pSocket) Is Socket Then
            Dim m_Bytes(pText.Length - 1) As Byte
            Dim m_Index As Integer
            ' Wir erzeugen eine Liste von Zeichen (Bytes)
            For Each m_Char As Char In pText
                m_Bytes(m_Index) = Convert.ToByte(m_Char)
                m_Index += 1
            Next
            ' Wir senden die Liste dem Socket
            CType(pSocket, Socket).Send(m_Bytes)
        End If
    End Sub
    Public Sub AddAnfrage(pAnfrageText As String) Implements ModuleWebService.IDataListener.AddAnfrage
        m_Anfragen.Add(pAnfrageText)
    End Sub

#Region "Start / Stop"
    Public Function Start() As Boolean Implements ModuleWebService.IDataListener.Start
        ' Starten des listeners in einer Nebenleitung
        Try
            Me.m_ListenThread = New Thread(New ThreadStart(AddressOf StartListen))
            Me.m_ListenThread.IsBackground = True
            Me.m_ListenThread.Start()
            Return True
        Catch
            Return False
        End Try       ' starten
    End Function
    Public Sub [Stop]() Implements ModuleWebService.IDataListener.Stop
        ' Stoppen des Threads
        m_Running = False
        m_ListenThread?.Interrupt()
        Dispose()
    End Sub
#End Region

#Region "Hilfsfunktionen"
    Private Function Server_Tester(serverIP As String, port As Integer) As Boolean
        Dim clientSocket As New System.Net.Sockets.TcpClient
        Dim Reachable As Boolean
        Try
            clientSocket.Connect(serverIP, port)
            clientSocket.Close()
            Reachable = True
        Catch ex As Exception
            Reachable = False
        End Try
        Return Reachable
    End Function
    Public Function GetIPAdress() As IPAddress
        Try
            Dim m_Address As IPAddress
            'get the IP address on the computer hosting this service that can reach the clients network 
            Dim he As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(System.Environment.MachineName)
            'get this machines default gateway - To ensure the given IP is able to reach the gateway 
            Dim defaultGateway As System.Net.IPAddress = GetDefaultGateway()
            For Each ip As System.Net.IPAddress In he.AddressList
                If (ip.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork) AndAlso Not String.IsNullOrEmpty(defaultGateway.ToString()) AndAlso defaultGateway.ToString.Substring(0, 9).Equals(ip.ToString.Substring(0, 9)) Then
                    m_Address = ip
                    Exit For
                End If
            Next
            ' With no address in the gateway's network the listener takes loopback.
            Return If(m_Address, IPAddress.Loopback)
        Catch ex As Exception
            Log(ex, "")
            Return IPAddress.Loopback
        End Try
    End Function
    Public Shared Function GetDefaultGateway() As IPAddress
        Return NetworkInterface.GetAllNetworkInterfaces() _
            .Where(Function(n) n.OperationalStatus = OperationalStatus.Up) _
            .SelectMany(Function(n) n.GetIPProperties().GatewayAddresses) _
            .FirstOrDefault()?.Address
    End Function
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' So dass Redundante Aufrufe erkennen

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                m_SocketListener.Dispose()
            End If
        End If
        disposedValue = True
    End Sub

    ' Dieser Code wird von Visual Basic hinzugefügt, um das Dispose-Muster richtig zu implementieren.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ändern Sie diesen Code nicht. Fügen Sie Bereinigungscode oben in der Überladung von "Dispose(disposing As Boolean)" ein.
        Dispose(True)
    End Sub
#End Region

End Class
