' Keeps an observable list of discovered Bluetooth LE device wrappers and drives a DeviceWatcher
' that searches for them. Starting a search stops any running watcher, empties the list, and then
' creates and starts a new association-endpoint watcher. The watcher field and the list are shared
' state that are reset together. Fields for a GATT service, a characteristic and their GUIDs are
' declared alongside.
Imports System.Collections.ObjectModel
Imports Windows.Devices.Bluetooth
Imports Windows.Devices.Bluetooth.GenericAttributeProfile
Imports Windows.Devices.Enumeration
Imports Windows.Foundation
Imports Windows.Storage.Streams

Public Class clsBleAdapter

#Region " Attributes "

#Region "UI"
    ''' <summary>
    ''' ObservableCollection raises change notifications to bound UI. It is created in the
    ''' constructor and cleared at the start of each new search.
    ''' </summary>
    Public ResultCollection As ObservableCollection(Of BluetoothLEDeviceDisplay)
#End Region

    Public Event Added As TypedEventHandler(Of DeviceWatcher, DeviceInformation)
    Public Event Removed As TypedEventHandler(Of DeviceWatcher, DeviceInformation)
    Public Event Updated As TypedEventHandler(Of DeviceWatcher, DeviceInformation)
    Public Event EnumerationCompleted As TypedEventHandler(Of DeviceWatcher, DeviceInformation)

    Private deviceWatcher As DeviceWatcher = Nothing
    Private gattServiceWatcher As DeviceWatcher = Nothing

    Private Shared IoServiceUuid As Guid = New Guid("00004F0E-1212-efde-1523-785feabcd123")
    Private Shared OutputCommandCharacteristicGuid As Guid = New Guid("00001565-1212-efde-1523-785feabcd123")

    Private weDoIoService As GattDeviceService = Nothing
    Private outputCommandCharacteristic As GattCharacteristic = Nothing

#End Region

    Public Sub New()
        Dim bleDW As DeviceWatcher = DeviceInformation.CreateWatcher()
        ResultCollection = New ObservableCollection(Of BluetoothLEDeviceDisplay)
    End Sub

    Private Sub StopBleDeviceWatcher()
        If deviceWatcher IsNot Nothing Then

            ' Stop is called only when the watcher is Started or EnumerationCompleted, because
            ' calling it in other states, such as Stopping or Stopped, raises an exception.
            If (deviceWatcher.Status = DeviceWatcherStatus.Started OrElse deviceWatcher.Status = DeviceWatcherStatus.EnumerationCompleted) Then
                deviceWatcher.Stop()
            End If
        End If
    End Sub

    Private Sub StartBleDeviceWatcher()
        StopBleDeviceWatcher()
        ResultCollection.Clear()
        ' These two property keys are fetched into each result's Properties bag, where
        ' GeneralPropertyValueConverter can read them by name.
        Dim REQUESTED_PROPERTIES As String() = {"System.Devices.Aep.DeviceAddress", "System.Devices.Aep.IsConnected"}
        ' The AQS filter limits results to association endpoints whose protocol id matches the
        ' given value. The watcher is replaced before Start, so only the newest one is tracked.
        deviceWatcher = DeviceInformation.CreateWatcher("(System.Devices.Aep.ProtocolId:=""{bb7bb05e-5972-42b5-94fc-76eaa7084d49}"")", REQUESTED_PROPERTIES, DeviceInformationKind.AssociationEndpoint)

        For Each detectedDevice As BluetoothLEDeviceDisplay In ResultCollection
        Next

        For Each detectedDevice As BluetoothLEDeviceDisplay In ResultCollection
        Next

        deviceWatcher.Start()
    End Sub

End Class
