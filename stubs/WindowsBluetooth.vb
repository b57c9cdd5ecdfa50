' Stand-in for the WinRT Bluetooth LE advertisement API (Windows.Devices.Bluetooth.Advertisement,
' Windows.Storage.Streams, Windows.Foundation): a device, not rebuilt here. It holds the members
' ScanTX calls; buffers are plain byte arrays. In place of the radio, a started watcher follows the
' feed file <ApplicationData>/ble-feed.txt and raises Received for each line appended to it:
' company id (hex), RSSI (dBm) and the manufacturer data (hex), e.g. "4C -65 0215<16 bytes UUID>00010002C5".
Imports System.Collections.ObjectModel

Namespace Windows.Foundation
    Public Delegate Sub TypedEventHandler(Of TSender, TResult)(sender As TSender, args As TResult)
End Namespace

Namespace Windows.Storage.Streams
    Public Interface IBuffer
        ReadOnly Property Length As UInteger
    End Interface

    Public Class ByteBuffer
        Implements IBuffer
        Public ReadOnly Bytes As Byte()
        Public Sub New(bytes As Byte())
            Me.Bytes = bytes
        End Sub
        Public ReadOnly Property Length As UInteger Implements IBuffer.Length
            Get
                Return CUInt(Bytes.Length)
            End Get
        End Property
    End Class

    Public Class DataWriter
        Private ReadOnly _bytes As New List(Of Byte)
        Public Sub WriteUInt16(value As UShort)
            _bytes.Add(CByte(value >> 8))
            _bytes.Add(CByte(value And &HFF))
        End Sub
        Public Sub WriteBytes(value As Byte())
            _bytes.AddRange(value)
        End Sub
        Public Function DetachBuffer() As IBuffer
            Dim result As New ByteBuffer(_bytes.ToArray())
            _bytes.Clear()
            Return result
        End Function
    End Class

    Public Class DataReader
        Implements IDisposable
        Private ReadOnly _bytes As Byte()
        Private _position As Integer
        Private Sub New(bytes As Byte())
            _bytes = bytes
        End Sub
        Public Shared Function FromBuffer(buffer As IBuffer) As DataReader
            Return New DataReader(DirectCast(buffer, ByteBuffer).Bytes)
        End Function
        Public Sub ReadBytes(value As Byte())
            Array.Copy(_bytes, _position, value, 0, value.Length)
            _position += value.Length
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

Namespace Windows.Devices.Bluetooth.Advertisement
    Public Enum BluetoothLEAdvertisementType
        ConnectableUndirected = 0
        ConnectableDirected = 1
        ScannableUndirected = 2
        NonConnectableUndirected = 3
        ScanResponse = 4
    End Enum

    Public Class BluetoothLEManufacturerData
        Public Property CompanyId As UShort
        Public Property Data As Windows.Storage.Streams.IBuffer
    End Class

    Public Class BluetoothLEAdvertisement
        Public Property LocalName As String = ""
        Public ReadOnly Property ManufacturerData As IList(Of BluetoothLEManufacturerData) = New List(Of BluetoothLEManufacturerData)
    End Class

    Public Class BluetoothLEAdvertisementReceivedEventArgs
        Public Property AdvertisementType As BluetoothLEAdvertisementType
        Public Property RawSignalStrengthInDBm As Short
        Public Property Advertisement As BluetoothLEAdvertisement
    End Class

    Public Class BluetoothLEAdvertisementWatcherStoppedEventArgs
    End Class

    Public Class BluetoothLEAdvertisementWatcher
        Public Event Received As Windows.Foundation.TypedEventHandler(Of BluetoothLEAdvertisementWatcher, BluetoothLEAdvertisementReceivedEventArgs)
        Public Event Stopped As Windows.Foundation.TypedEventHandler(Of BluetoothLEAdvertisementWatcher, BluetoothLEAdvertisementWatcherStoppedEventArgs)

        Private _running As Boolean

        Public Shared ReadOnly Property FeedPath As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ble-feed.txt")

        Public Sub Start()
            If _running Then Return
            _running = True
            Dim offset As Long = If(System.IO.File.Exists(FeedPath), New System.IO.FileInfo(FeedPath).Length, 0)
            Dim follower As New System.Threading.Thread(Sub() Follow(offset)) With {.IsBackground = True}
            follower.Start()
        End Sub

        Public Sub [Stop]()
            _running = False
            RaiseEvent Stopped(Me, New BluetoothLEAdvertisementWatcherStoppedEventArgs)
        End Sub

        ' Reads the lines appended to the feed since Start, one advertisement each.
        Private Sub Follow(offset As Long)
            Do While _running
                Try
                    If System.IO.File.Exists(FeedPath) Then
                        Using stream As New System.IO.FileStream(FeedPath, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite Or System.IO.FileShare.Delete)
                            If stream.Length < offset Then offset = 0
                            Dim bytes(CInt(stream.Length - offset) - 1) As Byte
                            stream.Seek(offset, System.IO.SeekOrigin.Begin)
                            Dim count = stream.Read(bytes, 0, bytes.Length)
                            Dim text = System.Text.Encoding.ASCII.GetString(bytes, 0, count)
                            Dim lastLine = text.LastIndexOf(vbLf)
                            If lastLine >= 0 Then
                                offset += lastLine + 1
                                For Each line In text.Substring(0, lastLine).Split(CChar(vbLf))
                                    Dim args = ParseLine(line)
                                    If _running AndAlso args IsNot Nothing Then OnReceived(args)
                                Next
                            End If
                        End Using
                    End If
                Catch ex As System.IO.IOException
                End Try
                System.Threading.Thread.Sleep(100)
            Loop
        End Sub

        Private Shared Function ParseLine(line As String) As BluetoothLEAdvertisementReceivedEventArgs
            Dim parts = line.Split(New Char() {" "c, CChar(vbTab), CChar(vbCr)}, StringSplitOptions.RemoveEmptyEntries)
            If parts.Length < 2 OrElse parts(0).StartsWith("#") Then Return Nothing
            Try
                Dim hex = String.Join("", parts, 2, parts.Length - 2)
                Dim data(hex.Length \ 2 - 1) As Byte
                For i = 0 To data.Length - 1
                    data(i) = Convert.ToByte(hex.Substring(2 * i, 2), 16)
                Next
                Dim advertisement As New BluetoothLEAdvertisement
                advertisement.ManufacturerData.Add(New BluetoothLEManufacturerData With {
                    .CompanyId = Convert.ToUInt16(parts(0), 16), .Data = New Windows.Storage.Streams.ByteBuffer(data)})
                Return New BluetoothLEAdvertisementReceivedEventArgs With {.AdvertisementType = BluetoothLEAdvertisementType.NonConnectableUndirected,
                    .RawSignalStrengthInDBm = Short.Parse(parts(1)), .Advertisement = advertisement}
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Protected Sub OnReceived(args As BluetoothLEAdvertisementReceivedEventArgs)
            RaiseEvent Received(Me, args)
        End Sub
    End Class
End Namespace
