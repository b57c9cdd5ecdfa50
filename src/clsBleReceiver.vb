' Turns Bluetooth LE advertisements into iBeacon readings and reports nearby whitelisted beacons
' through the newBeaconNear event. OnAdvertisementReceived has the watcher's Received handler
' signature and drives the flow: IBeaconParseAdvertisement decodes the Apple payload and
' CalculateDistance turns signal strength into a distance. Each reading then refreshes the
' observable beacons list, and whitelisted readings are averaged against recent history.
' InitializeWathcher does the reverse and encodes a clsBeacon into manufacturer data in the same
' byte layout that the parser reads back. beaconsReceived is shared state: it is pruned by
' clearTime, appended to on each whitelisted hit, and read by GetOnlyNewBeacons.
Imports System.ComponentModel
Imports System.Collections.ObjectModel
Imports Windows.Devices.Bluetooth.Advertisement

Public Class clsBleReceiver
    Inherits EventArgs
    Public watcher As BluetoothLEAdvertisementWatcher
    ''' <summary>
    ''' Holds one entry per UUID/Major/Minor identity, and each newer reading replaces the older one
    ''' at the same index.
    ''' </summary>
    Public ReadOnly beacons As New ObservableCollection(Of clsBeacon)
    ''' <summary>
    ''' Time-windowed history of whitelisted readings, used for distance averaging and for the
    ''' event's latest-per-identity list.
    ''' </summary>
    Public beaconsReceived As List(Of clsBeacon) = New List(Of clsBeacon)
    ''' <summary>
    ''' Only readings matching an entry here are stored and raise newBeaconNear, so an empty
    ''' whitelist means no events.
    ''' </summary>
    Public beaconsWhiteList As List(Of clsBeacon) = New List(Of clsBeacon)
    Dim _companyID As Integer
    Dim _minRsss As Integer
    Dim _clearTime As Integer

    Sub New()
        watcher = New BluetoothLEAdvertisementWatcher
        ' companyID has not been set when this runs, so the manufacturer entry built here carries
        ' company 0.
        InitializeWathcher(New BluetoothLEAdvertisement, New clsBeacon)
    End Sub
    Public Property companyID As Integer
        Get
            Return _companyID
        End Get
        Set(value As Integer)
            _companyID = value
        End Set
    End Property

    Public Property minRssi As Integer
        Get
            Return _minRsss
        End Get
        Set(value As Integer)
            _minRsss = value
        End Set
    End Property

    Public Property clearTime As Integer
        Get
            Return _clearTime
        End Get
        Set(value As Integer)
            _clearTime = value
        End Set
    End Property
    'Port from Windows IotCore to UWP
    ''' <summary>
    ''' add The Manifacture data of the iTag (company ID and beacon settings) to the advertisement
    ''' </summary>
    ''' <param name="Advertisment">a BluetoothLEAdvertisement where the manufacture data will be stored into</param>
    Public Sub InitializeWathcher(ByVal Advertisment As BluetoothLEAdvertisement, ByVal data As clsBeacon)
        'The following part was port from the onlinesample
        ' Create the manufacturer data for the iBeacon subtype
        Dim iBeaconManufacturerData As New BluetoothLEManufacturerData
        ' CUShort throws OverflowException for values outside 0 to 65535.
        iBeaconManufacturerData.CompanyId = CUShort(_companyID)

        ' DataWriter writes big-endian by default, so the UInt16 0x0215 below goes out as bytes
        ' 0x02, 0x15, matching the prefix the parser checks.
        Dim writer As New Windows.Storage.Streams.DataWriter

        ' Identify this as an iBeacon
        writer.WriteUInt16(&H2 * 256 + &H15)
        ' Write the UUID 
        If Not IsNothing(data) And Not data.UUID = Guid.Empty Then
            ' Guid.ToByteArray here and New Guid(bytes) in the parser are inverse operations, so a
            ' UUID round-trips unchanged.
            writer.WriteBytes(data.UUID.ToByteArray())

            ' Each later field is written only when the earlier ones are nonzero, so a zero Major
            ' leaves a payload of prefix and UUID only.
            If data.Major Then
                ' Write in big endian
                Dim bytes = System.BitConverter.GetBytes(data.Major)
                writer.WriteBytes(bytes.Reverse.ToArray)

                ' Write in big endian
                If data.Minor Then
                    bytes = System.BitConverter.GetBytes(data.Minor)
                    writer.WriteBytes(bytes.Reverse.ToArray)

                    If data.TxPower Then
                        writer.WriteBytes(System.BitConverter.GetBytes(data.TxPower))
                    End If
                End If
            End If
        End If
        'End IBeacon Part

        iBeaconManufacturerData.Data = writer.DetachBuffer()

        ' Make sure that the manufacturer data only contains our one shared 
        ' instance of the IBeacon data. There is only ever one instance of 
        ' manufacturer data in an iBeacon. 
        Advertisment.ManufacturerData.Clear()
        ' Clearing first replaces any manufacturer entries already on the advertisement.
        Advertisment.ManufacturerData.Add(iBeaconManufacturerData)
    End Sub

    Public Sub OnAdvertisementReceived(ByVal watcher As BluetoothLEAdvertisementWatcher,
                                       ByVal eventArgs As BluetoothLEAdvertisementReceivedEventArgs)
        Dim type = eventArgs.AdvertisementType
        Dim rsi = eventArgs.RawSignalStrengthInDBm
        Dim name = eventArgs.Advertisement.LocalName

        ' The parser returns a default clsBeacon rather than Nothing when no Apple iBeacon payload
        ' is found.
        Dim newBeacon = IBeaconParseAdvertisement(eventArgs.Advertisement, eventArgs.RawSignalStrengthInDBm)
        ' Drops readings older than clearTime seconds; with clearTime 10 at 12:00:30, anything
        ' stamped before 12:00:20 is removed.
        beaconsReceived.RemoveAll(Function(x) (x.TimeStamp < DateTime.Now.AddSeconds(-_clearTime)))
        If Not IsNothing(newBeacon) Or Not IsNothing(beaconsReceived) Then
            Dim oldBeacon = beacons.Where(Function(b) b.UUID = newBeacon.UUID And b.Major = newBeacon.Major And b.Minor = newBeacon.Minor).FirstOrDefault()
            If Not IsNothing(oldBeacon) Then
                ' Replacing at the same index keeps the item's position and raises a remove and an
                ' insert notification on the ObservableCollection.
                Dim index = beacons.IndexOf(oldBeacon)
                beacons.RemoveAt(index)
                beacons.Insert(index, newBeacon)
            Else
                beacons.Add(newBeacon)
            End If
            If Not IsNothing(newBeacon) AndAlso Not IsNothing(beaconsWhiteList) Then
                If beaconsWhiteList.Count > 0 Then
                    If beaconsWhiteList.Exists(Function(x) (x.UUID = newBeacon.UUID And x.Major = newBeacon.Major And x.Minor = newBeacon.Minor)) Then

                        Dim same = beaconsReceived.Where(Function(b) b.UUID = newBeacon.UUID And b.Major = newBeacon.Major And b.Minor = newBeacon.Minor).ToList()
                        If same.Any And same.Count > 0 Then

                            ' The mean of the kept readings and the new one: with 3 earlier readings
                            ' of 2.0 and a new 4.0, this gives (6.0 + 4.0) / 4 = 2.5.
                            newBeacon.Distance = (same.Sum(Function(x) x.Distance) + newBeacon.Distance) / (same.Count + 1)
                        End If
                        beaconsReceived.Add(newBeacon)
                        ' The event gets the latest reading per identity plus the just-averaged
                        ' reading.
                        RaiseEvent newBeaconNear(GetOnlyNewBeacons(beaconsReceived), newBeacon)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Averages the distinct distance values (not weighted by count): history 1.0, 1.0, 4.0 gives
    ''' 2.5. The new distance is then the mean of all history readings, 2.0, rounded to two
    ''' decimals. The reading being set counts only if it is already in the history.
    ''' </summary>
    Private Function SetAverageDistance(pNewBeacon As clsBeacon) As clsBeacon

        Dim same = beaconsReceived.Where(Function(b) b.UUID = pNewBeacon.UUID And b.Major = pNewBeacon.Major And b.Minor = pNewBeacon.Minor).ToList()
        If same.Any Then
            'Suche Drausreiser +-2
            Dim groupDistance = same.
                GroupBy(Function(a) a.Distance).
                OrderBy(Function(grp) grp.Count).
                Select(Function(grp) grp.Key).ToList()

            Dim average As Double = groupDistance.Average

            same.RemoveAll(Function(x) (x.Distance > 2 * average And x.Distance < average / 2))
            Dim newAverage As Double = same.Average(Function(x) x.Distance)
            pNewBeacon.Distance = Math.Round(newAverage, 2)
        End If
        Return pNewBeacon
    End Function
    ''' <summary>
    ''' An entry is kept when its timestamp equals the newest for its identity, so two readings
    ''' sharing that newest stamp both stay. The lookup runs against the beaconsReceived field,
    ''' which is the list passed in by OnAdvertisementReceived.
    ''' </summary>
    Private Function GetOnlyNewBeacons(pBeaconsReceived As List(Of clsBeacon)) As List(Of clsBeacon)
        Dim reduceBeacons As New List(Of clsBeacon)

        If Not IsNothing(pBeaconsReceived) Then
            If pBeaconsReceived.Any Then

                For Each beaconCatched As clsBeacon In pBeaconsReceived
                    Dim same = beaconsReceived.Where(Function(b) b.UUID = beaconCatched.UUID And b.Major = beaconCatched.Major And b.Minor = beaconCatched.Minor).ToList()
                    If beaconCatched.TimeStamp = same.Max(Function(x) x.TimeStamp) Then
                        reduceBeacons.Add(beaconCatched)
                    End If
                Next
            End If
        End If
        Return reduceBeacons
    End Function

    Private Function IBeaconParseAdvertisement(ByVal Advertisment As BluetoothLEAdvertisement, ByVal RawSignalStrengthInDBm As Int32) As clsBeacon
        ' Make sure there is manufacturer data in the advertisement
        Dim returnValue As New clsBeacon
        For Each manufacturerData As BluetoothLEManufacturerData In Advertisment.ManufacturerData
            ' The iBeacon payload is 23 bytes: prefix 0x02 0x15, 16-byte UUID, 2-byte Major,
            ' 2-byte Minor and a 1-byte signed TxPower. If several Apple entries qualify, the last
            ' one wins.
            If manufacturerData.CompanyId = &H4C Then ' Verify Apple Company Identifier.  
                Dim readback() = New Byte(manufacturerData.Data.Length - 1) {}
                Using reader As Windows.Storage.Streams.DataReader = Windows.Storage.Streams.DataReader.FromBuffer(manufacturerData.Data)
                    reader.ReadBytes(readback)
                End Using

                ' Make sure the first 2 bytes of the data section are an iBeacon prefix.
                If readback.Length = 23 AndAlso readback(0) = &H2 AndAlso readback(1) = &H15 Then
                    returnValue = New clsBeacon

                    returnValue.UUID = New Guid(readback.Skip(2).Take(16).ToArray())

                    ' Get the major value (big endian)
                    returnValue.Major = BitConverter.ToUInt16(readback.Skip(18).Take(2).Reverse().ToArray(), 0)

                    ' Get the minor value (big endian)
                    returnValue.Minor = BitConverter.ToUInt16(readback.Skip(20).Take(2).Reverse().ToArray(), 0)

                    ' Values above 128 turn negative (two's complement number format). 
                    ' At this point the value would be between 0 and 255 so you need
                    '  to convert to a negative number.
                    Dim inputValue As Byte = readback(22)
                    ' A byte of 0xC5 (197) becomes 197 - 256 = -59.
                    returnValue.TxPower = CType(IIf(inputValue < &H80, inputValue, inputValue - &H100), Integer)

                    returnValue.Rssi = RawSignalStrengthInDBm
                    returnValue.Distance = CalculateDistance(returnValue.TxPower, RawSignalStrengthInDBm)
                    returnValue.CompanyID = manufacturerData.CompanyId
                End If
            End If
        Next
        Return returnValue
    End Function
    ''' <summary>
    ''' An RSSI of 0 returns -1. Otherwise the ratio of two negative dBm values is positive. At
    ''' TxPower -59, an RSSI of -59 gives ratio 1 and 0.89976 + 0.111 ≈ 1.01. An RSSI of -50 gives
    ''' ratio 0.847, whose tenth power is ≈ 0.19.
    ''' </summary>
    Private Function CalculateDistance(pTxPower As Integer, pRssi As Double) As Double
        If pRssi = 0 Then
            Return -1.0
        End If

        Dim ratio As Double = pRssi * 1.0 / pTxPower
        If ratio < 1.0 Then Return Math.Pow(ratio, 10)
        Dim distance As Double = 0.89976 * Math.Pow(ratio, 7.7095) + 0.111

        Return distance
    End Function

    Public Sub OnAdvertisementWatcherStopped(ByVal watcher As BluetoothLEAdvertisementWatcher, ByVal eventArgs As BluetoothLEAdvertisementWatcherStoppedEventArgs)
    End Sub

    ''' <summary>
    ''' The result comes from the first element of pBeaconsCatched alone; an empty list, or any
    ''' exception such as a null argument, yields False.
    ''' </summary>
    Private Function IsBeaconListFit(pBeaconsCatched As List(Of clsBeacon), pBeaconsChecked As List(Of clsBeacon)) As Boolean
        Try
            For Each catchedBeacon As clsBeacon In pBeaconsCatched
                Return pBeaconsChecked.Exists(Function(b) b.UUID = catchedBeacon.UUID And b.Major = catchedBeacon.Major And b.Minor = catchedBeacon.Minor)
            Next
        Catch ex As Exception

        End Try

        Return False
    End Function
    ''' <summary>
    ''' Raised only from OnAdvertisementReceived, after the reading has been added to
    ''' beaconsReceived.
    ''' </summary>
    Public Event newBeaconNear(pBeacons As List(Of clsBeacon), pNewBeacon As clsBeacon)

End Class
