' Edits one beacon's settings in a form and lets the user fill the fields from beacons found by a
' Bluetooth LE scan. On load a receiver is configured and its watcher started, and a timer fills a
' progress bar before the receiver's current beacons are bound to the grid. ShowDialog blocks
' until the form closes and copies the fields into the beacon only if Save cleared the canceled
' flag. Show returns at once, so it sets a flag that makes Save parse the fields and persist the
' beacon itself. Closing the form detaches and stops the watcher.
Imports System.Globalization
Imports Windows.Devices.Bluetooth.Advertisement
Public Class FormBeaconAlter
    Dim _beacon As clsBeacon = Nothing
    ''' <summary>
    ''' Starts True, so closing the window any way other than Save counts as a cancel; only
    ''' ButtonSave_Click sets it False.
    ''' </summary>
    Dim _canceled As Boolean = True
    ''' <summary>
    ''' Stays Nothing if the constructor throws in Load, which is why RefreshItems and FormClosed
    ''' test it before use.
    ''' </summary>
    Dim BLEReceiver As clsBleReceiver = Nothing
    ''' <summary>
    ''' A copy of the receiver's beacons made by ToList, so the grid shows a snapshot until the next
    ''' refresh.
    ''' </summary>
    Dim _beaconsList As List(Of clsBeacon)
    ''' <summary>
    ''' Set only by Show, and tells ButtonSave_Click to write and save the fields itself, since Show
    ''' has already returned.
    ''' </summary>
    Dim _show As Boolean = False
    Private Sub FormBeaconAlter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try 'Create new reciever for ble devices
            BLEReceiver = New clsBleReceiver
            If Not IsNothing(BLEReceiver) Then
                With BLEReceiver
                    ' Settings are given to the receiver before its watcher starts; their meaning
                    ' lies in clsBleReceiver.
                    .companyID = 76
                    .minRssi = -90
                    .clearTime = 3
                End With
                ' The watcher starts before the timer, so beacons collect while the progress bar
                ' fills.
                StartWatcher()
                ' Timer1_Tick adds 1 while Value is at most 20, so Value goes from 0 to 21 in 21
                ' ticks and never passes this Maximum; the 22nd tick stops the timer and fills the
                ' grid.
                ProgressBar1.Maximum = 21
                ProgressBar1.Value = 0
                Timer1.Start()
            End If
        Catch ex As Exception
            ' Any failure while creating the receiver or starting the watcher ends here, before
            ' the timer starts, so the grid can be filled only through Rescan.
            ProgressBar1.Visible = False
            MsgBox("This device does not support BLE.")
        End Try
    End Sub
    ''' <summary>
    ''' Returns the edited beacon, which is the caller's own instance when editing, or Nothing on
    ''' cancel or bad input; with pNewBeacon True, pBeacon is ignored and a new clsBeacon is edited.
    ''' </summary>
    Public Function ShowDialog(pBeacon As clsBeacon, Optional pNewBeacon As Boolean = False) As clsBeacon
        Try
            If Not pNewBeacon Then
                If Not IsNothing(pBeacon) Then
                    _beacon = pBeacon
                    With pBeacon
                        RichTextBoxBeaconName.Text = .BeaconsName
                        RichTextBoxCompanyID.Text = .CompanyID
                        RichTextBoxTxPower.Text = .TxPower
                        RichTextBoxMinRssi.Text = .Rssi
                        RichTextBoxDistance.Text = .Distance
                        RichTextBoxUUID.Text = .UUID.ToString
                        RichTextBoxMajor.Text = .Major.ToString
                        RichTextBoxMinor.Text = .Minor.ToString
                        RichTextBoxComment.Text = .Comment
                    End With
                End If
            Else
                _beacon = New clsBeacon
                ' A new beacon's comment is prefilled with the current time, in day.month.year
                ' order.
                RichTextBoxComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy")
            End If

            ' Blocks until Close; the first showing raises Load, which starts the scan.
            MyBase.ShowDialog()

            If Not _canceled Then
                Try
                    ' Every value is parsed before the beacon is changed, so a bad entry leaves the
                    ' caller's beacon as it was.
                    Dim uuid = Guid.Parse(RichTextBoxUUID.Text)
                    ' Empty or non-numeric text throws here, and the Catch below reports it.
                    Dim major = CInt(RichTextBoxMajor.Text)
                    Dim minor = CInt(RichTextBoxMinor.Text)
                    Dim txPower = CInt(RichTextBoxTxPower.Text)
                    ' Commas become dots before an invariant parse, so "1,5" and "1.5" both give
                    ' 1.5, but "1,234.5" becomes "1.234.5" and fails.
                    Dim distance = Double.Parse(RichTextBoxDistance.Text.Replace(",", "."), CultureInfo.InvariantCulture)
                    Dim rssi = CInt(RichTextBoxMinRssi.Text)
                    Dim companyID = CInt(RichTextBoxCompanyID.Text)
                    With _beacon
                        .UUID = uuid
                        .Major = major
                        .Minor = minor
                        .TxPower = txPower
                        .Distance = distance
                        .Rssi = rssi
                        .BeaconsName = RichTextBoxBeaconName.Text
                        .CompanyID = companyID
                        .Comment = RichTextBoxComment.Text
                    End With
                    ShowDialog = _beacon
                Catch ex As Exception
                    MsgBox("Not valide Beacons Options. Nothing was saved.")
                    _canceled = True
                    ShowDialog = Nothing
                End Try
            Else
                ShowDialog = Nothing
            End If
        Catch ex As Exception
            ' Any failure while filling the fields or showing the form gives Nothing, just like a
            ' cancel.
            _canceled = True
            ShowDialog = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Shadows hides Form.Show; MyBase.Show returns immediately, so the code after it runs before
    ''' the user has acted.
    ''' </summary>
    Public Shadows Function Show(pBeacon As clsBeacon, Optional pNewBeacon As Boolean = False) As clsBeacon
        _show = True
        Try
            If Not pNewBeacon Then
                If Not IsNothing(pBeacon) Then
                    _beacon = pBeacon
                    With pBeacon
                        RichTextBoxBeaconName.Text = .BeaconsName
                        RichTextBoxCompanyID.Text = .CompanyID
                        RichTextBoxTxPower.Text = .TxPower
                        RichTextBoxMinRssi.Text = .Rssi
                        RichTextBoxDistance.Text = .Distance
                        RichTextBoxUUID.Text = .UUID.ToString
                        RichTextBoxMajor.Text = .Major.ToString
                        RichTextBoxMinor.Text = .Minor.ToString
                        RichTextBoxComment.Text = .Comment
                    End With
                End If
            Else
                _beacon = New clsBeacon
                RichTextBoxComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy")
            End If
            MyBase.Show()

            If Not _canceled Then
                Try
                    With _beacon
                        .UUID = Guid.Parse(RichTextBoxUUID.Text)
                        .Major = CInt(RichTextBoxMajor.Text)
                        .Minor = CInt(RichTextBoxMinor.Text)
                        .TxPower = CInt(RichTextBoxTxPower.Text)
                        .Distance = Double.Parse(RichTextBoxDistance.Text.Replace(",", "."), CultureInfo.InvariantCulture)
                        .Rssi = CInt(RichTextBoxMinRssi.Text)
                        .BeaconsName = RichTextBoxBeaconName.Text
                        .CompanyID = CInt(RichTextBoxCompanyID.Text)
                        .Comment = RichTextBoxComment.Text
                    End With
                    Show = _beacon
                Catch ex As Exception
                    MsgBox("Not valide Beacons Options. Nothing was saved.")
                    _canceled = True
                    Show = Nothing
                End Try
            Else
                Show = Nothing
            End If
        Catch ex As Exception
            ' After a failure the form stays open with no action buttons and can only be closed
            ' from its window frame.
            ButtonCancel.Visible = False
            ButtonRescan.Visible = False
            ButtonSave.Visible = False
            ButtonSelect.Visible = False
            _canceled = True
            Show = Nothing
        End Try
    End Function

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        ' Closing raises FormClosed, which stops the watcher.
        Me.Close()
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        ' In dialog mode Save only clears the flag and ShowDialog parses the fields after the form
        ' closes. Here the properties are set one by one, so a parse failure partway through
        ' leaves the earlier ones already changed on _beacon.
        If _show Then
            Try
                With _beacon
                    .UUID = Guid.Parse(RichTextBoxUUID.Text)
                    .Major = CInt(RichTextBoxMajor.Text)
                    .Minor = CInt(RichTextBoxMinor.Text)
                    .TxPower = CInt(RichTextBoxTxPower.Text)
                    .Distance = Double.Parse(RichTextBoxDistance.Text.Replace(",", "."), CultureInfo.InvariantCulture)
                    .Rssi = CInt(RichTextBoxMinRssi.Text)
                    .BeaconsName = RichTextBoxBeaconName.Text
                    .CompanyID = CInt(RichTextBoxCompanyID.Text)
                    .Comment = RichTextBoxComment.Text
                End With
                XmlObject(Of clsBeacon).Save(_beacon)
            Catch ex As Exception
                MsgBox("Not valide Beacons Options.")
                _canceled = True
                ' Returning keeps the form open and skips ItemChanged, so the user can correct the
                ' fields.
                Return
            End Try
        End If
        ' Raised in both modes before Close; in dialog mode listeners see the beacon before
        ' ShowDialog copies the fields into it.
        RaiseEvent ItemChanged(Me, EventArgs.Empty)
        _canceled = False
        Me.Close()
    End Sub
    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        ' Only the text boxes change; the edited beacon takes the values when Save runs.
        Dim selectedBeacon As clsBeacon = GetSelectedItem()
        If Not IsNothing(selectedBeacon) Then
            SetBeaconOptionsToText(selectedBeacon)
        Else
            MsgBox("No Beacon selected.")
        End If
    End Sub
    Private Sub ButtonRescan_Click(sender As Object, e As EventArgs) Handles ButtonRescan.Click
        RefreshItems()
    End Sub

    Private Sub RefreshItems()
        ' Unbinds the old snapshot before the new one is bound.
        DataGridViewBeacons.DataSource = Nothing
        DataGridViewBeacons.Update()
        DataGridViewBeacons.Refresh()
        If Not IsNothing(BLEReceiver) Then
            _beaconsList = BLEReceiver.beacons.ToList
            DataGridViewBeacons.DataSource = _beaconsList
            ' The Comment column appears only if the grid generated it from the beacon's
            ' properties, so it is hidden only when present.
            If DataGridViewBeacons.Columns.Contains("Comment") Then
                DataGridViewBeacons.Columns("Comment").Visible = False
            End If
            DataGridViewBeacons.AutoResizeColumns()
        End If
    End Sub
    Private Function GetSelectedItem() As clsBeacon
        ' A full-row selection is used first; otherwise the row of the first selected cell is
        ' used, so a single selected cell also works.
        If Not IsNothing(DataGridViewBeacons.SelectedRows) AndAlso DataGridViewBeacons.SelectedRows.Count > 0 Then
            Return CType(DataGridViewBeacons.SelectedRows(0).DataBoundItem, clsBeacon)
        ElseIf Not IsNothing(DataGridViewBeacons.SelectedCells.Count) AndAlso DataGridViewBeacons.SelectedCells.Count > 0 Then
            Return CType(DataGridViewBeacons.Rows(DataGridViewBeacons.SelectedCells(0).RowIndex).DataBoundItem, clsBeacon)
        End If
        Return Nothing
    End Function
    Private Sub DataGridViewBeacons_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewBeacons.CellClick
        ' RowIndex -1 is the header row, which has no bound beacon.
        If e.RowIndex <> -1 Then
            Dim beacon As clsBeacon = CType(DataGridViewBeacons.Rows(e.RowIndex).DataBoundItem, clsBeacon)
            If Not IsNothing(beacon) Then
                SetBeaconOptionsToText(beacon)
            End If
        End If
    End Sub
    Private Sub SetBeaconOptionsToText(pSelectedBeacon As clsBeacon)
        If Not IsNothing(pSelectedBeacon) Then
            With pSelectedBeacon
                RichTextBoxBeaconName.Text = .BeaconsName
                RichTextBoxCompanyID.Text = .CompanyID
                RichTextBoxTxPower.Text = .TxPower
                RichTextBoxMinRssi.Text = .Rssi
                ' Rounded to two decimals for display, so 3.14159 shows as 3.14.
                RichTextBoxDistance.Text = Math.Round(.Distance, 2)
                RichTextBoxUUID.Text = .UUID.ToString
                RichTextBoxMajor.Text = .Major.ToString
                RichTextBoxMinor.Text = .Minor.ToString
                ' A scanned beacon's own comment is replaced by a creation time, as for a new
                ' beacon.
                RichTextBoxComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy")
            End With
        End If
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If ProgressBar1.Value <= 20 Then
            ProgressBar1.Value += 1
        Else
            Timer1.Stop()
            ProgressBar1.Visible = False
            RefreshItems()
        End If
    End Sub
    Private Sub FormBeaconAlter_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If Not IsNothing(BLEReceiver) Then
            ' StopWatcher dereferences the watcher, so a receiver without one is skipped.
            If Not IsNothing(BLEReceiver.watcher) Then
                StopWatcher()
            End If
        End If
    End Sub

    Private Sub StopWatcher()
        ' The handlers are removed with the same AddressOf targets that StartWatcher added, and
        ' Stopped is detached before Stop, so its handler does not run for this stop.
        RemoveHandler BLEReceiver.watcher.Received, AddressOf BLEReceiver.OnAdvertisementReceived
        RemoveHandler BLEReceiver.watcher.Stopped, AddressOf BLEReceiver.OnAdvertisementWatcherStopped
        BLEReceiver.watcher.Stop()
    End Sub

    Private Sub StartWatcher()
        ' The handlers are attached before Start, so no advertisement arrives while unhandled.
        AddHandler BLEReceiver.watcher.Received, AddressOf BLEReceiver.OnAdvertisementReceived
        AddHandler BLEReceiver.watcher.Stopped, AddressOf BLEReceiver.OnAdvertisementWatcherStopped
        BLEReceiver.watcher.Start()
    End Sub

    ''' <summary>
    ''' Raised by ButtonSave_Click after a successful save, just before the form closes.
    ''' </summary>
    Protected Friend Event ItemChanged(ByVal sender As Object, ByVal e As EventArgs)
End Class
