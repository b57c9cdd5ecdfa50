' Shows a modal dialog for choosing a connected Zebra scanner and returns its settings. From this
' dialog the user can also test beeper, LED and action-string commands and watch scanned barcodes.
' The ShowDialog overload fills the fields from the passed settings, then shows the form. On load,
' ShowScanners finds the stored scanner again by serial and ID. Selecting a scanner, whether by
' that match or by double-clicking a grid row, goes through SetModelNumber, which sets
' currentScanner and subscribes to barcode events. After the dialog closes, _canceled decides
' whether updated settings or Nothing is returned.
Imports System.Xml
Imports ScanTX.Zebra
Imports ScanTX.clsScanner


Partial Public Class FormSymbolScanner

    'Instance of clsZebraScanner class
    Private zebraScanner As New clsZebraScanner(True)

    'Current connected scanner
    Private currentScanner As clsZebraScanner.Scanner

    ''' <summary>
    ''' Starts True, so any close other than the Save button, including the window's close box,
    ''' makes ShowDialog return Nothing.
    ''' </summary>
    Private _canceled As Boolean = True

    'Setting that is user chosen from form
    Private _settings As ZebraSettings = Nothing

    Private formActionHelp As New FormZebraScannerActionHelp

    Public Overloads Function ShowDialog(pSettings As ZebraSettings) As ZebraSettings
        'If form is open for the first time user can't edit form
        'So, If user chooses Edit from GUI form is called with existing settings
        If Not IsNothing(pSettings) Then
            TextBoxScannerID.Text = pSettings.ScannerID
            TextBoxScannerName.Text = pSettings.ModelNumber
            TextBoxSerialNumber.Text = pSettings.SerialNumber
            ' Sequences are shown as comma-separated integers, the same format parsed back after
            ' Save; for example a list of 6 and 62 becomes "6,62".
            TextBoxAcceptSequence.Text = String.Join(",", pSettings.AcceptedSequence.Select(Function(i) i.ToString))
            TextBoxRejectSequence.Text = String.Join(",", pSettings.RejectedSequence.Select(Function(i) i.ToString))
            CheckBoxPromptOnError.Checked = pSettings.PromptOnError
            CheckBoxHostAcknowledgement.Checked = pSettings.HostAcknowledgement
        Else
            ' With no settings passed, a new object is filled and returned after Save.
            pSettings = New ZebraSettings()
        End If

        'So it's called the same
        'If user chooses Cancel we die gracefuly and return old setting
        'If user chooses Save, we set properties and create new settings
        _settings = pSettings
        ' Blocks until the form closes. Load runs inside this call, after the text boxes above are
        ' filled, so ShowScanners can match the stored scanner.
        Me.ShowDialog()

        If Not _canceled Then
            ' If no scanner was ever selected, Save returns the given settings unchanged.
            If Not IsNothing(currentScanner) Then
                _settings.ModelNumber = currentScanner.ModelNumber
                _settings.ScannerID = CStr(currentScanner.ScannerID)
                _settings.SerialNumber = currentScanner.SerialNumber
                ' Each comma-separated piece goes through CType to Integer, so "6,62" becomes 6
                ' and 62. An empty box or a non-numeric piece makes the conversion throw.
                _settings.AcceptedSequence = TextBoxAcceptSequence.Text.Split(","c).Select(Function(s) CType(s, Integer)).ToList()
                _settings.RejectedSequence = TextBoxRejectSequence.Text.Split(","c).Select(Function(s) CType(s, Integer)).ToList()
                _settings.PromptOnError = CheckBoxPromptOnError.Checked
                _settings.HostAcknowledgement = CheckBoxHostAcknowledgement.Checked
            End If
            Return _settings
        Else
            Return Nothing
        End If
    End Function

    Private Sub DataGridViewConnectedScanners_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewConnectedScanners.CellDoubleClick
        ' A RowIndex of -1 is the column header row.
        If e.RowIndex <> -1 Then
            For Each scanner In zebraScanner.ScannerLookup.Values
                ' Relies on scanner IDs being numbered from 1 in grid order, so the third row
                ' (index 2) selects scanner ID 3.
                If scanner.ScannerID = e.RowIndex + 1 Then
                    SetModelNumber(scanner.ScannerID)
                End If
            Next
        End If

    End Sub

    Private Sub FormSymbolScanner_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Both lists hold enum names as strings. Their SelectedIndex is later used as the enum
        ' value, which matches only while the values run 0, 1, 2… in order.
        ComboBoxTon.DataSource = [Enum].GetNames(GetType(ZebraScannerModule.BeepCode))
        ComboBoxLed.DataSource = [Enum].GetNames(GetType(ZebraScannerModule.LEDCodeColor))
        ShowScanners()
    End Sub

    Private Sub ShowScanners()
        ' Refreshes first, so the lookup and grid reflect scanners attached since the form opened.
        zebraScanner.RefreshScanners()

        For Each scanner In zebraScanner.ScannerLookup.Values
            'If host PC is reconnected after our form was opened, scanner ids might have change beacuse 
            'new ids are given by the order of data received on start
            'For this reason the serial number is compared as well
            If scanner.SerialNumber = TextBoxSerialNumber.Text AndAlso scanner.ScannerID = CType(TextBoxScannerID.Text, Double) Then
                currentScanner = scanner
                ' Re-selecting the stored scanner also subscribes to its barcode events, so scans
                ' show without a double-click.
                SetModelNumber(currentScanner.ScannerID)
            End If
        Next

        ' The checkbox switches the grid between every known scanner and only the top-level ones.
        If CheckBoxAllScanners.Checked Then
            DataGridViewConnectedScanners.DataSource = zebraScanner.ScannerLookup.Values
        Else
            DataGridViewConnectedScanners.DataSource = zebraScanner.TopLevelScanner
        End If

    End Sub


    Private Sub ShowBarcodeLabel(strXml As String)
        Dim xmlDoc As New XmlDocument
        xmlDoc.LoadXml(strXml)

        Dim _Barcode = String.Empty

        Dim strLabel As String = xmlDoc.DocumentElement.GetElementsByTagName("datalabel").Item(0).InnerText
        Dim strDataType As String = xmlDoc.DocumentElement.GetElementsByTagName("datatype").Item(0).InnerText

        ' This logic converts any non-ASCII barcodes
        ' For example, Code 128 is returned as a series of Hex numbers, which this logic converts to text

        Dim strNumbers As String()
        strNumbers = strLabel.Split(" "c)

        For Each strNum As String In strNumbers
            If String.IsNullOrEmpty(strNum) Then
                Exit For
            End If
            _Barcode += Convert.ToChar(Convert.ToUInt32(strNum, 16)).ToString()
        Next

        'print barcode data type
        If txtBarcode.InvokeRequired Then
            txtBarcode.Invoke(New MethodInvoker(Sub()
                                                    txtBarcode.Clear()
                                                    txtBarcode.Text = _Barcode
                                                End Sub))
        End If

        ' print barcode label
        If TextBoxBarcodeType.InvokeRequired Then
            TextBoxBarcodeType.Invoke(New MethodInvoker(Sub()
                                                            TextBoxBarcodeType.Text = ZebraScannerModule.GetSymbology(Convert.ToInt32(strDataType))
                                                        End Sub))
        End If
    End Sub

    Private Delegate Sub SetTextBoxDelegate(ByVal textBox As TextBox, ByVal text As String)

    ''' <summary>
    ''' Calls itself through Invoke when on a worker thread, so the second pass runs on the UI
    ''' thread and takes the direct branch.
    ''' </summary>
    Private Sub SetTextBoxText(ByVal textBox As TextBox, ByVal text As String)
        If textBox.InvokeRequired Then
            textBox.Invoke(New SetTextBoxDelegate(AddressOf SetTextBoxText), textBox, text)
        Else
            textBox.Text = text
        End If
    End Sub

    Private Sub ButtonTest_Click(sender As Object, e As EventArgs) Handles ButtonTest.Click
        ' The beep combo index is sent as the action code to the current scanner's serial.
        ' currentScanner must already be set by a selection, or this dereferences Nothing.
        zebraScanner.SendAction(currentScanner.SerialNumber, ComboBoxTon.SelectedIndex)
    End Sub

    Private Sub ButtonLed_Click(sender As Object, e As EventArgs) Handles ButtonLed.Click
        zebraScanner.SendAction(currentScanner.SerialNumber, LedCommandNumber())
    End Sub

    ''' <summary>
    ''' Translates the LED combo selection into the fixed action codes used by SendAction; for
    ''' example selecting enmBlue yields 45. A selection with no matching case yields 0.
    ''' </summary>
    Public Function LedCommandNumber() As Integer
        Select Case ComboBoxLed.SelectedIndex
            Case Zebra.ZebraScannerModule.LEDCodeColor.enmYellow
                Return 43
            Case Zebra.ZebraScannerModule.LEDCodeColor.enmBlue
                Return 45
            Case Zebra.ZebraScannerModule.LEDCodeColor.enmRed
                Return 47
            Case Zebra.ZebraScannerModule.LEDCodeColor.enmBlueRestore
                Return 42
            Case Zebra.ZebraScannerModule.LEDCodeColor.enmRedRestore
                Return 46
            Case Zebra.ZebraScannerModule.LEDCodeColor.enmYellowRestore
                Return 48
            Case Else
                Return 0
        End Select
    End Function


    Private Sub SetModelNumber(pScannerId As Integer)
        ' All event kinds are combined into one flag set with Or.
        Dim pEvents As ScannerEvent = ScannerEvent.SUBSCRIBE_BARCODE Or ScannerEvent.SUBSCRIBE_IMAGE Or ScannerEvent.SUBSCRIBE_VIDEO Or ScannerEvent.SUBSCRIBE_RMD Or ScannerEvent.SUBSCRIBE_PNP Or ScannerEvent.SUBSCRIBE_OTHER

        ' First throws if no scanner in AllScanners has this ID.
        Dim scanner = zebraScanner.AllScanners.First(Function(s) s.ScannerID = pScannerId)

        TextBoxScannerID.Text = CStr(scanner.ScannerID)
        TextBoxScannerName.Text = scanner.ModelNumber
        TextBoxSerialNumber.Text = scanner.SerialNumber

        currentScanner = scanner

        ' Subscribe to events and there is probably also a way to subscribe to an individual scanner
        ' Need to subscribe to the proper event type, 
        ' for a barcode reader we will want to subscribe to barcode events

        'if previously subscribed unsubscribe
        RemoveHandler zebraScanner.OnBarcodeScanned, AddressOf OnBarcodeScanned
        ' The handler is removed just before this, so choosing scanners several times still
        ' handles each scan once.
        AddHandler zebraScanner.OnBarcodeScanned, AddressOf OnBarcodeScanned

        zebraScanner.SubscribeEvents(pEvents)
    End Sub

    ''' <summary>
    ''' Runs on whatever thread raises the event. Text boxes are set through SetTextBoxText so they
    ''' are safe to update from there.
    ''' </summary>
    Private Sub OnBarcodeScanned(sender As clsZebraScanner, ByRef e As Zebra.BarcodeEventArgs)
        SetTextBoxText(TextBoxBarcodeType, e.DataType)
        SetTextBoxText(txtBarcode, e.DataLabel)

        ' Copied to locals because a ByRef parameter such as e cannot be used inside a lambda.
        Dim dataType As String = e.DataType
        Dim dataLabel As String = e.DataLabel

        If ListBoxMesseges.InvokeRequired Then
            ListBoxMesseges.Invoke(New MethodInvoker(Sub()
                                                         ListBoxMesseges.Items.Add($"{dataType}: {dataLabel}")
                                                     End Sub))
        End If
    End Sub

    Private Sub ButtonSaveScanner_Click(sender As Object, e As EventArgs) Handles ButtonSaveScanner.Click
        ' Clearing the flag before closing is what makes ShowDialog copy the form values into the
        ' settings.
        _canceled = False
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub

    Private Sub ButtonRefresh_Click(sender As Object, e As EventArgs) Handles ButtonRefresh.Click
        ListBoxMesseges.Items.Clear()
        ShowScanners()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles ButtonTestAction.Click
        ' Sends to the serial currently shown in the text box rather than to currentScanner.
        zebraScanner.SendActionString(TextBoxSerialNumber.Text, TextBoxTestValue.Text)
    End Sub

    Private Sub TextBoxTestValue_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxTestValue.KeyDown
    End Sub

    Private Sub TextBoxTestValue_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBoxTestValue.KeyPress
        ' Pressing Enter in the test box sends the same string as the test button.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Button1_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub ButtonDefaultAcceptSequence_Click(sender As Object, e As EventArgs) Handles ButtonDefaultAcceptSequence.Click
        ' A sequence of just action 0 is used as the accept default.
        TextBoxAcceptSequence.Text = "0"
    End Sub

    Private Sub ButtonDefaultRejectSequence_Click(sender As Object, e As EventArgs) Handles ButtonDefaultRejectSequence.Click
        ' The reject default is the two-step sequence 6 then 62, in the same comma format used
        ' elsewhere.
        TextBoxRejectSequence.Text = "6,62"
    End Sub

    Private Sub FormSymbolScanner_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closes the scanner connection on every close path, Save or Cancel.
        zebraScanner.Close()
    End Sub

    Private Sub LabelAcceptSequence_Click(sender As Object, e As EventArgs) Handles LabelAcceptSequence.Click

    End Sub

    Private Sub ButtonRunAcceptSequence_Click(sender As Object, e As EventArgs) Handles ButtonRunAcceptSequence.Click
        ' Sends the raw comma-separated text of the accept box, so a sequence can be tried before
        ' it is saved.
        zebraScanner.SendActionString(TextBoxSerialNumber.Text, TextBoxAcceptSequence.Text)
    End Sub

    Private Sub ButtonRunRejectSequence_Click(sender As Object, e As EventArgs) Handles ButtonRunRejectSequence.Click
        zebraScanner.SendActionString(TextBoxSerialNumber.Text, TextBoxRejectSequence.Text)
    End Sub

    Private Sub CheckBoxAllScanners_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxAllScanners.CheckedChanged
        ' Toggling reloads the grid with the other scanner set and clears the message list.
        ButtonRefresh_Click(Nothing, Nothing)
    End Sub

    Private Sub LinkLabelTestActionHelp_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelTestActionHelp.LinkClicked
        ' A help form the user already closed is disposed, so a new one is created; otherwise the
        ' existing one is shown again.
        If formActionHelp.IsDisposed Then formActionHelp = New FormZebraScannerActionHelp
        formActionHelp.Show()

    End Sub
End Class
