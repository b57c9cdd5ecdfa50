Imports System.Reflection
Imports System.Threading
Imports Windows.Devices.Bluetooth.Advertisement

''' <summary>
''' Bluetooth LE beacons, fed through the stand-in watcher's feed file, run BLE points.
''' </summary>
Public Class BleTests
    ''' <summary>
    ''' The UUID the program reads from the payload bytes 00 11 .. FF.
    ''' </summary>
    Private Const Uuid As String = "33221100-5544-7766-8899-aabbccddeeff"

    Private Shared Function IBeacon(pMinor As Integer) As String
        Return "0215 00112233445566778899AABBCCDDEEFF 0001 " & pMinor.ToString("X4") & " C5"
    End Function

    Private Shared Sub Feed(pRssi As Integer, pPayload As String)
        IO.File.AppendAllText(BluetoothLEAdvertisementWatcher.FeedPath, "4C " & pRssi & " " & pPayload & vbLf)
    End Sub

    Private Shared Sub Advertise(pReceiver As clsBleReceiver, pRssi As Short, pPayload As String)
        Dim hex = pPayload.Replace(" ", "")
        Dim data = Enumerable.Range(0, hex.Length \ 2).Select(Function(i) Convert.ToByte(hex.Substring(2 * i, 2), 16)).ToArray()
        Dim advertisement As New BluetoothLEAdvertisement
        advertisement.ManufacturerData.Add(New BluetoothLEManufacturerData With {.CompanyId = &H4C, .Data = New Windows.Storage.Streams.ByteBuffer(data)})
        pReceiver.OnAdvertisementReceived(pReceiver.watcher, New BluetoothLEAdvertisementReceivedEventArgs With {.RawSignalStrengthInDBm = pRssi, .Advertisement = advertisement})
    End Sub

    ''' <summary>
    ''' Every advertisement is listed; only whitelisted beacons are announced, each with the mean
    ''' distance of its kept readings. A short Apple payload gives an empty beacon, not an exception.
    ''' </summary>
    <Fact>
    Public Sub ReceiverAnnouncesWhitelistedBeaconsWithTheMeanDistance()
        Dim receiver As New clsBleReceiver With {.clearTime = 60}
        Dim announced As New List(Of clsBeacon)
        AddHandler receiver.newBeaconNear, Sub(pList, pBeacon) announced.Add(pBeacon)
        Advertise(receiver, -60, "02")
        Advertise(receiver, -72, IBeacon(2))
        Advertise(receiver, -50, IBeacon(9))
        Assert.Empty(announced)
        Dim far = receiver.beacons.Single(Function(b) b.Minor = 2)
        Dim near = receiver.beacons.Single(Function(b) b.Minor = 9)
        Assert.Equal({Uuid, "1", "-59"}, {far.UUID.ToString(), far.Major.ToString(), far.TxPower.ToString()})
        Assert.True(receiver.beacons.Any(Function(b) b.UUID = Guid.Empty))

        receiver.beaconsWhiteList.Add(New clsBeacon With {.UUID = far.UUID, .Major = 1, .Minor = 2})
        Advertise(receiver, -72, IBeacon(2))
        Advertise(receiver, -72, IBeacon(2))
        Advertise(receiver, -50, IBeacon(2))
        Advertise(receiver, -50, IBeacon(9))
        Assert.Equal(3, announced.Count)
        Assert.Equal(far.Distance, announced(1).Distance, 6)
        Assert.Equal((2 * far.Distance + near.Distance) / 3, announced(2).Distance, 6)
    End Sub

    <Fact>
    Public Sub BleSettingsListFedBeaconsAndABadEntryChangesNoSetting()
        Dim settings As New clsScanner.BLESettings
        Dim dialog As New Dialog(Of FormBLESettings)(Function() New FormBLESettings().ShowDialog(settings))
        Feed(-70, IBeacon(2))
        Dim grid = Find(Of DataGridView)(dialog.Form, "DataGridViewBeacons")
        Assert.Equal(1, ReadUntil(dialog.Form, Function()
                                                   Find(Of Button)(dialog.Form, "ButtonTestBleScanner").PerformClick()
                                                   Return grid.Rows.Count
                                               End Function, Function(n) n = 1))
        Dim receiver As clsBleReceiver = GetType(FormBLESettings).GetField("BLEReceiver", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog.Form)
        Dim stopped = False
        AddHandler receiver.watcher.Stopped, Sub(pWatcher, pArgs) stopped = True

        SetText(dialog.Form, "TextBoxCompanyID", "99")
        SetText(dialog.Form, "TextBoxMinRssi", "x")
        Click(dialog.Form, "ButtonSave")
        CloseMessageBox()
        dialog.Result()
        Assert.Equal({76, -90, 3}, {settings.CompanyID, settings.MinRssi, settings.ClearTime})
        Assert.True(stopped)
    End Sub

    <Fact>
    Public Sub BeaconAlterTakesAFedBeaconAndABadEntryChangesNothing()
        Dim created As New Dialog(Of FormBeaconAlter)(Function() New FormBeaconAlter().ShowDialog(Nothing, True))
        Feed(-65, IBeacon(7))
        Dim grid = Find(Of DataGridView)(created.Form, "DataGridViewBeacons")
        ReadUntil(created.Form, Function() grid.Rows.Count, Function(n) n > 0)
        OnForm(created.Form, Sub() grid.CurrentCell = grid.Rows(0).Cells(grid.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index))
        Click(created.Form, "ButtonSelect")
        ReadUntil(created.Form, Function() Find(Of RichTextBox)(created.Form, "RichTextBoxUUID").Text, Function(t) t <> "")
        Click(created.Form, "ButtonSave")
        Dim beacon As clsBeacon = created.Result()
        Assert.Equal({Uuid, "1", "7"}, {beacon.UUID.ToString(), beacon.Major.ToString(), beacon.Minor.ToString()})

        Dim edited As New Dialog(Of FormBeaconAlter)(Function() New FormBeaconAlter().ShowDialog(beacon, False))
        SetText(edited.Form, "RichTextBoxUUID", Guid.NewGuid().ToString())
        SetText(edited.Form, "RichTextBoxMajor", "x")
        Click(edited.Form, "ButtonSave")
        CloseMessageBox()
        Assert.Null(edited.Result())
        Assert.Equal(Uuid, beacon.UUID.ToString())
    End Sub

    <Fact>
    Public Sub BeaconAlterStopsItsWatcherWhenClosedWithTheWindow()
        Dim dialog As New Dialog(Of FormBeaconAlter)(Function() New FormBeaconAlter().ShowDialog(Nothing, True))
        Dim receiver As clsBleReceiver = GetType(FormBeaconAlter).GetField("BLEReceiver", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog.Form)
        Dim stopped = False
        AddHandler receiver.watcher.Stopped, Sub(pWatcher, pArgs) stopped = True
        CloseForm(dialog.Form)
        Assert.Null(dialog.Result())
        Assert.True(stopped)
    End Sub

    ''' <summary>
    ''' The capture window, opened as Start Capture opens it, runs a BLE point of a BLE scanner's
    ''' activity when its whitelisted beacon comes nearer than the point's distance, once per period,
    ''' also when an earlier point of the activity has a shorter distance.
    ''' Under the test licence each run is counted.
    ''' </summary>
    <Fact>
    Public Sub CaptureWindowRunsTheBlePointOncePerPeriod()
        Dim beacon As New clsBeacon With {.BeaconsName = "Capture test beacon", .UUID = New Guid(Uuid), .Major = 1, .Minor = 2}
        Dim script As New clsScript With {.PowerShellScriptName = "Capture test script"}
        Dim point As New clsBlePoint With {.BlePointName = "Capture test point", .Distance = 3, .PeriodOfTime = 60}
        point.Beacons.Add(beacon)
        point.PowershellScripts.Add(script)
        Dim nearPoint As New clsBlePoint With {.BlePointName = "Capture test near point", .Distance = 1, .PeriodOfTime = 60}
        nearPoint.Beacons.Add(beacon)
        Dim activity As New clsActivity With {.ActivityName = "Capture test activity"}
        activity.Blepoints.AddRange({nearPoint, point})
        Dim scanner As New clsScanner With {.ScannerName = "Capture test scanner", .ScannerType = clsScanner.ScannerTypes.BLE, .Active = True,
                                            .Activities = New List(Of clsActivity) From {activity}}
        scanner.BLESetting.ClearTime = 1
        XmlObject(Of clsBeacon).Save(beacon)
        XmlObject(Of clsScript).Save(script)
        XmlObject(Of clsBlePoint).Save(point)
        XmlObject(Of clsBlePoint).Save(nearPoint)
        XmlObject(Of clsActivity).Save(activity)
        XmlObject(Of clsScanner).Save(scanner)
        Dim capture = StartAndWaitFor(Of FormInput)(Sub() Call New FormInput().ShowDialog())
        Try
            Dim runs = Function() CInt(GetType(FormInput).GetField("_bleCounter", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(capture))
            Feed(-72, IBeacon(2))
            Feed(-72, IBeacon(2))
            Thread.Sleep(1500)
            Assert.Equal(0, runs())
            ' About 2 m: inside the point's 3 m, outside the near point's 1 m.
            Feed(-65, IBeacon(2))
            Assert.Equal(1, ReadUntil(capture, runs, Function(n) n > 0, 10))
            Feed(-65, IBeacon(2))
            Thread.Sleep(700)
            Assert.Equal(1, runs())
        Finally
            CloseForm(capture)
            XmlObject(Of clsScanner).Delete(scanner)
            XmlObject(Of clsActivity).Delete(activity)
            XmlObject(Of clsBlePoint).Delete(point)
            XmlObject(Of clsBlePoint).Delete(nearPoint)
            XmlObject(Of clsScript).Delete(script)
            XmlObject(Of clsBeacon).Delete(beacon)
        End Try
    End Sub
End Class
