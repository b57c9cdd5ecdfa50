' A modal dialog for editing a scanner's serial-port and host-acknowledgement settings. ShowDialog
' fills the controls from the given settings, or starts from a new settings object, and then
' blocks while the form is shown. When Save closed the form, it writes the controls back into that
' same object and returns it; otherwise it returns Nothing. The button handlers pass the result
' back only through the _canceled flag. Choosing a port asks the Windows "mode" command for that
' port's current line settings, and choosing a scanner type can prefill the acknowledgement byte
' lists.
Imports System.IO
Imports System.IO.Ports

Public Class FormRS232Settings
    ''' <summary>
    ''' Starts True, so closing the window any way other than Save counts as a cancel.
    ''' </summary>
    Private _canceled As Boolean = True
    Private _settings As clsScanner.RS232Settings = Nothing

    ''' <summary>
    ''' Overloads the form's ShowDialog and returns the caller's object after changing it, a new
    ''' object if none was given, or Nothing on cancel.
    ''' </summary>
    Public Function ShowDialog(pSettings As clsScanner.RS232Settings) As clsScanner.RS232Settings
        ' Sorting is by string, so COM10 lands before COM2.
        Dim ports() As String = SerialPort.GetPortNames
        Array.Sort(ports)
        For Each port As String In ports
            ComboBoxComPort.Items.Add(port)
        Next

        If Not IsNothing(pSettings) Then
            With pSettings
                ' The port is assigned first because its change handler resets the other fields.
                ' The lines after it then override that reset.
                ComboBoxComPort.Text = .COMPort
                TextBoxBaudRate.Text = .BaudRate.ToString
                ComboBoxDatabits.Text = .DataBits.ToString
                ComboBoxHandshake.Text = .HandShake.ToString
                ComboBoxParity.Text = .Parity.ToString
                ComboBoxStopBits.Text = .StopBits.ToString
                CheckBoxDtrEnabled.Checked = .DtrEnabled
                CheckBoxRtsEnabled.Checked = .RtsEnabled
                ComboBoxType.Text = .ScannerType
            End With

            ' A BaudRate of 0 means not set, and 0 is also what a failed parse on save stores. The
            ' dialog shows 9600 instead.
            If TextBoxBaudRate.Text = "0" Then
                TextBoxBaudRate.Text = "9600"
            End If
            If ComboBoxDatabits.Text = "" Then
                ComboBoxDatabits.Text = "8"
            End If
            ' SerialPort refuses StopBits.None, the value of a new setting.
            If ComboBoxStopBits.Text = "" OrElse ComboBoxStopBits.Text = "None" Then
                ComboBoxStopBits.Text = "One"
            End If

            Dim aValidResponse As String = ""
            ' Joins the bytes as space-separated decimals. For example, {27,55,44} becomes " 27 55
            ' 44", and Substring(1) drops the leading space. The save code parses this same format
            ' back.
            If Not IsNothing(pSettings.hAckValid) AndAlso pSettings.hAckValid.Count > 0 Then
                For i As Integer = 0 To pSettings.hAckValid.Length - 1
                    aValidResponse = aValidResponse & " " & pSettings.hAckValid(i).ToString
                Next
                If aValidResponse.Length > 0 Then
                    aValidResponse = aValidResponse.Substring(1, aValidResponse.Length - 1)
                End If
            End If
            TextBoxValidResponse.Text = aValidResponse

            Dim aFalseResponse As String = ""
            If Not IsNothing(pSettings.hAckFalse) AndAlso pSettings.hAckFalse.Count > 0 Then
                For i As Integer = 0 To pSettings.hAckFalse.Length - 1
                    aFalseResponse = aFalseResponse & " " & pSettings.hAckFalse(i).ToString
                Next
                If aFalseResponse.Length > 0 Then
                    aFalseResponse = aFalseResponse.Substring(1, aFalseResponse.Length - 1)
                End If
            End If
            TextBoxFalseResponse.Text = aFalseResponse

            CheckBoxHostAcknowledgement.Checked = pSettings.hAckEnabled
        Else
            pSettings = New clsScanner.RS232Settings
        End If
        _settings = pSettings

        ' Blocks until ButtonSave_Click or ButtonCancel_Click closes the form.
        MyBase.ShowDialog()

        If Not _canceled Then
            Try
                ' Non-numeric text cannot convert, so 0 is stored and the next opening shows 9600.
                _settings.BaudRate = TextBoxBaudRate.Text
            Catch ex As Exception
                _settings.BaudRate = 0
            End Try
            _settings.COMPort = ComboBoxComPort.Text
            _settings.DataBits = ComboBoxDatabits.Text
            ' Enum.Parse needs the combo text to be a member name, such as None or RequestToSend.
            _settings.HandShake = [Enum].Parse(GetType(Handshake), ComboBoxHandshake.Text)
            _settings.Parity = [Enum].Parse(GetType(Parity), ComboBoxParity.Text)
            _settings.StopBits = [Enum].Parse(GetType(StopBits), ComboBoxStopBits.Text)
            _settings.DtrEnabled = CheckBoxDtrEnabled.Checked
            _settings.RtsEnabled = CheckBoxRtsEnabled.Checked
            _settings.hAckEnabled = CheckBoxHostAcknowledgement.Checked
            _settings.ScannerType = ComboBoxType.Text

            ' Each space-separated token goes through CInt and is then narrowed to Byte, so "27 55
            ' 44" becomes {27,55,44}. A double space gives an empty token, and a token over 255 or
            ' a non-number throws. Either case shows a message box, but the fields set above are
            ' still kept. Blank text leaves the existing array unchanged.
            Try
                If TextBoxValidResponse.Text.Trim.Length > 0 Then
                    Dim aArr As String() = TextBoxValidResponse.Text.Split(New Char() {" "c})
                    Dim iResponse(aArr.Length - 1) As Byte
                    For i As Integer = 0 To aArr.Length - 1
                        iResponse(i) = CInt(aArr(i))
                    Next
                    _settings.hAckValid = iResponse
                End If

                If TextBoxFalseResponse.Text.Trim.Length > 0 Then
                    Dim aArr As String() = TextBoxFalseResponse.Text.Split(New Char() {" "c})
                    Dim iResponse(aArr.Length - 1) As Byte
                    For i As Integer = 0 To aArr.Length - 1
                        iResponse(i) = CInt(aArr(i))
                    Next
                    _settings.hAckFalse = iResponse
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            Return _settings
        End If

        Return Nothing
    End Function

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        ' The flag is set before Close so ShowDialog can read it once the modal loop returns.
        _canceled = False
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxType.SelectedIndexChanged
        ' Generic changes nothing. Honeywell Xenon fills only empty boxes, so bytes the user typed
        ' are preserved.
        If ComboBoxType.Text = "Generic" Then

        ElseIf ComboBoxType.Text = "Honeywell Xenon" Then
            If TextBoxValidResponse.Text = "" Then
                TextBoxValidResponse.Text = "27 55 44"
            End If
            If TextBoxFalseResponse.Text = "" Then
                TextBoxFalseResponse.Text = "27 56 44 27 56 44 27 56 44"
            End If
        End If
    End Sub

    Private Sub ComboBoxComPort_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxComPort.SelectedIndexChanged
        ' Resets to the first list entries first, so any value that "mode" does not report keeps
        ' that default.
        TextBoxBaudRate.Text = ""
        ComboBoxDatabits.SelectedIndex = 0
        ComboBoxHandshake.SelectedIndex = 0
        ComboBoxParity.SelectedIndex = 0
        ComboBoxStopBits.SelectedIndex = 0
        CheckBoxDtrEnabled.Checked = False
        CheckBoxRtsEnabled.Checked = False
        Try
            ' Only letters and digits are accepted, so the text reaches the cmd.exe command line
            ' as a bare word.
            If Not ComboBoxComPort.Text.All(AddressOf Char.IsLetterOrDigit) Then
                Exit Sub
            End If
            Dim pProcess1 As New Process()
            Dim pStartInfo1 As New ProcessStartInfo("cmd.exe", "/c mode " & ComboBoxComPort.Text)
            pStartInfo1.UseShellExecute = False
            pStartInfo1.RedirectStandardOutput = True
            pStartInfo1.WindowStyle = ProcessWindowStyle.Hidden
            pStartInfo1.CreateNoWindow = True
            pProcess1.StartInfo = pStartInfo1
            pProcess1.Start()
            Dim sInput As String
            ' The output is read to the end before WaitForExit, so a full output pipe cannot stall
            ' the child process.
            Using sOut As StreamReader = pProcess1.StandardOutput
                sInput = sOut.ReadToEnd()
            End Using
            pProcess1.WaitForExit()
            pProcess1.Dispose()
            ' Each line is lowercased and split at the colon. For example, "    Data Bits:      8"
            ' gives d = "8". Parity text therefore arrives lowercase, such as "none". Any
            ' exception is swallowed and leaves the reset defaults in place.
            For Each sLine As String In sInput.Split(ControlChars.Cr)
                Dim c As String = sLine.Trim.ToLower
                If c.Contains(":") Then
                    Dim d As String = c.Split(New Char() {":"})(1).Trim
                    If c.StartsWith("baud") Then
                        TextBoxBaudRate.Text = d
                    ElseIf c.StartsWith("par") Then
                        ComboBoxParity.Text = d
                    ElseIf c.StartsWith("dat") Then
                        ComboBoxDatabits.Text = d
                    ElseIf c.StartsWith("stop") Then
                        ComboBoxStopBits.Text = d
                        ' The exact "1" is tested before StartsWith("1"), so "1" maps to One and
                        ' "1.5" maps to OnePointFive. "2" maps to Two, and anything else maps to
                        ' None.
                        If d = "1" Then
                            ComboBoxStopBits.Text = "One"
                        ElseIf d.StartsWith("1") Then
                            ComboBoxStopBits.Text = "OnePointFive"
                        ElseIf d = "2" Then
                            ComboBoxStopBits.Text = "Two"
                        Else
                            ComboBoxStopBits.Text = "None"
                        End If
                    ElseIf c.StartsWith("dtr-s") Then
                        ' The box is checked only when the value is exactly "on".
                        CheckBoxDtrEnabled.Checked = ("on" = d)
                    ElseIf c.StartsWith("rts-s") Then
                        CheckBoxRtsEnabled.Checked = ("on" = d)
                    End If
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
End Class
