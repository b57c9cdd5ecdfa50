' Edits three BLE scan settings (company ID, minimum RSSI, clear time) in a modal dialog and
' previews the beacons a receiver hears with them. The ShowDialog overload seeds defaults, fills
' the text boxes and stores the settings before showing the form, because Load reads them to
' configure the receiver. Load starts the watcher, waits, and binds a snapshot of the beacons to
' the grid. The test button rebinds a fresh snapshot, and closing the form stops the watcher. Only
' Save clears _canceled, so any other close makes the overload return Nothing.
Imports System.Threading
Imports Windows.Devices.Bluetooth
Imports Windows.Devices.Bluetooth.Advertisement
Imports Windows.Storage.Streams
Public Class FormBLESettings
    Dim _canceled As Boolean = True
    Dim _settings As clsScanner.BLESettings = Nothing

    Dim BLEReceiver As clsBleReceiver = Nothing
    Dim _beaconsList As List(Of clsBeacon) = Nothing

    ''' <summary>
    ''' Returns Nothing when the dialog is not saved or setup throws. Otherwise it returns the
    ''' settings, updated from the text boxes if all three parse.
    ''' </summary>
    Public Overloads Function ShowDialog(pSettings As clsScanner.BLESettings) As clsScanner.BLESettings
        _beaconsList = New List(Of clsBeacon)
        Try

            'Setting default values for BLE configuration.
            If pSettings.CompanyID = 0 Then
                ' A CompanyID of 0 is taken as never configured, so all three defaults are applied
                ' together. A nonzero CompanyID keeps the caller's MinRssi and ClearTime as they
                ' are.
                pSettings.CompanyID = 76
                pSettings.MinRssi = -90
                pSettings.ClearTime = 3
            End If

            With pSettings
                TextBoxCompanyID.Text = .CompanyID
                TextBoxMinRssi.Text = .MinRssi
                TextBoxClearTime.Text = .ClearTime
            End With

            _settings = pSettings

            ' Blocks until Save, Cancel or the window's close button ends the form.
            Me.ShowDialog()
            If _canceled = False Then

                Try
                    ' CInt throws on empty or non-numeric text, so any bad entry leaves all three
                    ' settings as they were.
                    Dim companyID = CInt(TextBoxCompanyID.Text)
                    Dim minRssi = CInt(TextBoxMinRssi.Text)
                    Dim clearTime = CInt(TextBoxClearTime.Text)
                    _settings.CompanyID = companyID
                    _settings.MinRssi = minRssi
                    _settings.ClearTime = clearTime
                Catch ex As Exception
                    MsgBox("Incorrect entries. No changes will be saved.")
                    _settings = pSettings
                End Try

                Return (_settings)
            Else
                Return Nothing
            End If

        Catch ex As Exception
            _canceled = True
            Return Nothing
        End Try
    End Function


    Private Sub FormBLESettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' Copies the settings into the receiver before its watcher starts listening.
            BLEReceiver = New clsBleReceiver
            If Not IsNothing(BLEReceiver) Then
                With BLEReceiver
                    .companyID = _settings.CompanyID
                    .minRssi = _settings.MinRssi
                    .clearTime = _settings.ClearTime
                End With

                StartWatcher()
                ' Blocks the UI thread for two seconds so advertisements can arrive before the
                ' first snapshot. The form appears only after this.
                Threading.Thread.Sleep(2000)
                ' ToList takes a copy, so the grid does not track later changes until the list is
                ' rebound.
                _beaconsList = BLEReceiver.beacons.ToList()
                DataGridViewBeacons.DataSource = _beaconsList
                DataGridViewBeacons.AutoResizeColumns()
            End If

        Catch ex As Exception
            ' Any failure while creating or starting the receiver is reported as missing BLE
            ' support.
            MsgBox("This device does not support BLE.")

        End Try

    End Sub



    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        _canceled = False
        Me.Close()

    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click

        _canceled = True
        Me.Close()

    End Sub

    Private Sub FormBLESettings_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Load may have failed before the receiver or watcher existed, so both are checked first.
        If Not IsNothing(BLEReceiver) Then
            If Not IsNothing(BLEReceiver.watcher) Then
                StopWatcher()
            End If
        End If
    End Sub

    Private Sub ButtonTestBleScanner_Click(sender As Object, e As EventArgs) Handles ButtonTestBleScanner.Click
        ' Clearing the binding first makes the grid rebuild its columns and rows from the new
        ' list.
        DataGridViewBeacons.DataSource = Nothing
        DataGridViewBeacons.Update()
        DataGridViewBeacons.Refresh()

        If Not IsNothing(BLEReceiver) Then
            If Not IsNothing(BLEReceiver.watcher) Then
                _beaconsList = BLEReceiver.beacons.ToList()
                DataGridViewBeacons.DataSource = _beaconsList
                DataGridViewBeacons.AutoResizeColumns()
            End If
        End If
    End Sub

    Private Sub StopWatcher()
        ' Detaches the same handlers StartWatcher attached, so the stopped watcher no longer calls
        ' into the receiver.
        RemoveHandler BLEReceiver.watcher.Received, AddressOf BLEReceiver.OnAdvertisementReceived
        RemoveHandler BLEReceiver.watcher.Stopped, AddressOf BLEReceiver.OnAdvertisementWatcherStopped
        BLEReceiver.watcher.Stop()
    End Sub

    Private Sub StartWatcher()
        AddHandler BLEReceiver.watcher.Received, AddressOf BLEReceiver.OnAdvertisementReceived
        AddHandler BLEReceiver.watcher.Stopped, AddressOf BLEReceiver.OnAdvertisementWatcherStopped
        BLEReceiver.watcher.Start()
    End Sub


End Class
