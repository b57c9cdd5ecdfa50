' Stand-in for the WinRT Bluetooth LE advertisement API (Windows.Devices.Bluetooth.Advertisement,
' Windows.Storage.Streams, Windows.Foundation): a device, not rebuilt here. It holds the members
' ScanTX calls; buffers are plain byte arrays.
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

        Public Sub Start()
        End Sub

        Public Sub [Stop]()
            RaiseEvent Stopped(Me, New BluetoothLEAdvertisementWatcherStoppedEventArgs)
        End Sub

        Protected Sub OnReceived(args As BluetoothLEAdvertisementReceivedEventArgs)
            RaiseEvent Received(Me, args)
        End Sub
    End Class
End Namespace
