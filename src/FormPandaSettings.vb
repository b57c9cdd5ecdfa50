' Edits a scanner's socket settings (port, end-of-transmission flag and the parameter rows sent
' back to the scanner), and lets the user start a test TCP listener and show a QR code for
' pairing. ShowDialog loads the settings into the controls, Load fills the grid, and FormClosed
' copies the grid rows back into the settings' SendParameters list before ShowDialog resumes and
' returns. Starting the service snapshots the current port, flag and rows into a clsWebServer and
' opens a SocketListener. Each received barcode is answered with the XML built from that snapshot.
' The form, the socket events and the QR code all read and write this shared state.
Imports System.ComponentModel
Imports System.Net.Sockets
Imports System.Text
Imports System.Windows.Forms
Imports QRCoder
Public Class FormPandaSettings

    ''' <summary>
    ''' Used to marshal both AddLog and SetBarcodeText onto the UI thread.
    ''' </summary>
    Private Delegate Sub AddLogDelegate(pText As String)
    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)

    ''' <summary>
    ''' Starts as True, so closing the window any way other than Save makes ShowDialog return
    ''' Nothing.
    ''' </summary>
    Private _canceled As Boolean = True
    Private _settings As clsScanner.PandaSettings = Nothing
    Private _webServer As clsWebServer = Nothing
    Private _isWebServerRunning As Boolean = False

    Private _parameterToSend As List(Of clsServerSendParameter) = Nothing
    ''' <summary>
    ''' Built over _settings.SendParameters, so Clear and Add on it change that list directly.
    ''' </summary>
    Friend _bindingListParameterToSend As BindingList(Of clsServerSendParameter) = Nothing
    Private Const CLIENTANFRAGE_LIZENZ As String = "IsLicenseValid"
    Private Const CLIENTANFRAGE_PING As String = "Ping"

#Region "Form behaviour"

    Private Sub FormPandaSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshItems()
    End Sub

    Private Sub RefreshItems()
        ' A null list is replaced before wrapping, because BindingList needs a list to wrap.
        If (IsNothing(_settings.SendParameters)) Then
            _settings.SendParameters = New List(Of clsServerSendParameter)
        End If
        ' Create a new collection
        _bindingListParameterToSend = New BindingList(Of clsServerSendParameter)(_settings.SendParameters)

        ' The grid holds its rows itself (Mono's DataGridView fails on rows typed into a bound
        ' list); ReadGridRows writes them back into this list.
        For Each lName In {"Result", "Name", "Value", "Comment"}
            DataGridViewParametersToSend.Columns.Add(lName, lName)
        Next
        ' Inserting at index 3 pushes Comment to index 4, giving the cell order Result, Name,
        ' Value, Active, Comment that Rows.Add and ReadGridRows rely on.
        DataGridViewParametersToSend.Columns.Insert(3, New DataGridViewCheckBoxColumn With {.Name = "Active", .HeaderText = "Active"})
        For Each lParameter In _settings.SendParameters
            ' The row's Tag keeps the original parameter object, so ReadGridRows can update it in
            ' place rather than create a copy.
            DataGridViewParametersToSend.Rows(DataGridViewParametersToSend.Rows.Add(lParameter.Result, lParameter.Name, lParameter.Value, lParameter.Active, lParameter.Comment)).Tag = lParameter
        Next
    End Sub

    ''' <summary>
    ''' Writes the grid's rows back into the settings' own list, keeping each row's parameter.
    ''' </summary>
    Private Sub ReadGridRows()
        ' Commits any cell still being edited, so its value is read below.
        DataGridViewParametersToSend.EndEdit()
        _bindingListParameterToSend.Clear()
        For Each lRow As DataGridViewRow In DataGridViewParametersToSend.Rows
            If lRow.IsNewRow Then Continue For
            ' Rows typed in by the user have no Tag and get a fresh parameter; rows from
            ' RefreshItems reuse their object.
            Dim lParameter As clsServerSendParameter = If(lRow.Tag, New clsServerSendParameter)
            lParameter.Result = If(lRow.Cells(0).Value, "")
            lParameter.Name = If(lRow.Cells(1).Value, "")
            lParameter.Value = If(lRow.Cells(2).Value, "")
            ' An empty checkbox cell is Nothing, which CBool turns into False.
            lParameter.Active = CBool(lRow.Cells(3).Value)
            ' An empty comment cell keeps the parameter's earlier comment; the other text fields
            ' fall back to "".
            lParameter.Comment = If(lRow.Cells(4).Value, lParameter.Comment)
            _bindingListParameterToSend.Add(lParameter)
        Next
    End Sub

    Public Overloads Function ShowDialog(pScanner As clsScanner, Optional pNewScanner As Boolean = False) As clsScanner.PandaSettings
        ' Only the window title and the default port differ by scanner type; an empty port becomes
        ' 5555 for Panda and 6525 otherwise.
        If (pScanner.ScannerType.ToString = "Panda") Then
            Me.Text = "Panda Settings"
            If (pScanner.PandaSetting.Port = "") Then pScanner.PandaSetting.Port = "5555"
        Else
            Me.Text = "scanTXM Settings"
            If (pScanner.PandaSetting.Port = "") Then pScanner.PandaSetting.Port = "6525"
        End If
        Return ShowDialog(pScanner.PandaSetting, pNewScanner, 0)
    End Function

    Public Overloads Function ShowDialog(pSettings As clsScanner.PandaSettings, Optional pNewScanner As Boolean = False, Optional selectTab As Integer = 0) As clsScanner.PandaSettings
        If Not IsNothing(pSettings) Then
            With pSettings
                RichTextBoxPort.Text = .Port
                CheckBoxUseEndOfTransmission.Checked = .UseEndOfTransmission
            End With
        Else
            pSettings = New clsScanner.PandaSettings()
        End If
        ' A new scanner with no rows gets six active defaults, three under result "OK" (ACK/OK,
        ' TON/BP, LED/LG) and three under "NOK" (ACK/NOK, TON/BPL, LED/LR).
        If pNewScanner AndAlso Not (pSettings.SendParameters.Any()) Then
            Dim lParaACK_OK As New clsServerSendParameter
            lParaACK_OK.Result = "OK"
            lParaACK_OK.Name = "ACK"
            lParaACK_OK.Value = "OK"
            lParaACK_OK.Active = True
            pSettings.SendParameters.Add(lParaACK_OK)
            Dim lParaTON_BP As New clsServerSendParameter
            lParaTON_BP.Result = "OK"
            lParaTON_BP.Name = "TON"
            lParaTON_BP.Value = "BP"
            lParaTON_BP.Active = True
            pSettings.SendParameters.Add(lParaTON_BP)
            Dim lParaLED_LG As New clsServerSendParameter
            lParaLED_LG.Result = "OK"
            lParaLED_LG.Name = "LED"
            lParaLED_LG.Value = "LG"
            lParaLED_LG.Active = True
            pSettings.SendParameters.Add(lParaLED_LG)
            Dim lParaACK_NOK As New clsServerSendParameter
            lParaACK_NOK.Result = "NOK"
            lParaACK_NOK.Name = "ACK"
            lParaACK_NOK.Value = "NOK"
            lParaACK_NOK.Active = True
            pSettings.SendParameters.Add(lParaACK_NOK)
            Dim lParaTON_BPL As New clsServerSendParameter
            lParaTON_BPL.Result = "NOK"
            lParaTON_BPL.Name = "TON"
            lParaTON_BPL.Value = "BPL"
            lParaTON_BPL.Active = True
            pSettings.SendParameters.Add(lParaTON_BPL)
            Dim lParaLED_LR As New clsServerSendParameter
            lParaLED_LR.Result = "NOK"
            lParaLED_LR.Name = "LED"
            lParaLED_LR.Value = "LR"
            lParaLED_LR.Active = True
            pSettings.SendParameters.Add(lParaLED_LR)
        End If
        ' Kept by reference: the grid's rows are written back into this same SendParameters list
        ' when the dialog closes, so row edits and deletes reach the caller's settings even after
        ' Cancel. Only Port and UseEndOfTransmission wait for Save.
        _settings = pSettings ' ohne .CLONE
        TabControlParametersToSend.SelectTab(selectTab)
        ' Blocks until the form closes; FormClosed has already run ReadGridRows by the time
        ' execution continues here.
        MyBase.ShowDialog()

        ' Port and flag are copied from the controls only on Save; with Cancel the caller gets
        ' Nothing.
        If Not IsNothing(_settings) And Not _canceled Then
            _settings.Port = RichTextBoxPort.Text
            _settings.UseEndOfTransmission = CheckBoxUseEndOfTransmission.Checked
            Return _settings
        Else
            Return Nothing
        End If
    End Function

    Private Sub FormWebServerAlter_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' The socket is stopped before the rows are read back, so no barcode handler is still
        ' running on the listener when the dialog returns.
        CloseSocket()
        ReadGridRows()
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        _canceled = False
        Me.Close()

    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub

#End Region

#Region "Socket & Server"
    ''' <summary>
    ''' Answers only the two requests registered in InitSocketScanner: the licence query gets "1"
    ''' and a ping gets "pong". Any other request gets no reply.
    ''' </summary>
    Private Sub Listener_OnAnfrage(ByVal sender As Object, ByVal e As AnfrageEventArgs)

        Dim listener As IDataListener = TryCast(sender, IDataListener)
        Select Case e.Anfrage

            Case CLIENTANFRAGE_LIZENZ
                Dim ergebnis As String = "1"
                listener.SendString(e.AnfrageSteller, ergebnis)
            Case CLIENTANFRAGE_PING ' erhält ein Ping, sendet pong zurück
                Dim ergebnis As String = "pong"
                listener.SendString(e.AnfrageSteller, ergebnis)
        End Select

    End Sub
    ''' <summary>
    ''' Safe to call before any listener exists. Removing the handlers keeps a stopped listener from
    ''' raising events into this form.
    ''' </summary>
    Private Sub CloseSocket()
        If Not M_Socket Is Nothing Then
            RemoveHandler M_Socket.BarcodeScanned, AddressOf Listener_BarcodeScanned
            RemoveHandler M_Socket.OnAnfrage, AddressOf Listener_OnAnfrage
            M_Socket.Stop()
        End If
    End Sub

    Private Function InitSocketScanner(pPort As Integer, pUseEndChar As Boolean) As Boolean
        ' A new listener is created on every start, so handlers and requests are attached again
        ' each time.
        M_Socket = New SocketListener()
        Dim success As Boolean = M_Socket.cf(pPort, pUseEndChar)
        AddHandler M_Socket.BarcodeScanned, AddressOf Listener_BarcodeScanned
        AddHandler M_Socket.OnAnfrage, AddressOf Listener_OnAnfrage
        M_Socket.AddAnfrage(CLIENTANFRAGE_LIZENZ)
        M_Socket.AddAnfrage(CLIENTANFRAGE_PING)
        ' On failure the IP label is reset, but the handlers stay attached and the QR code is
        ' still drawn; the return value of Start is the result.
        If success Then
            ListBoxMessages.Items.Clear()
            AddLog("Listening for TCP Socket " & pPort.ToString & " activated")
            LabelIP.Text = "IP:  " & M_Socket.GetIPAdress().ToString()
            LabelIP.ForeColor = Color.DarkGreen
        Else
            LabelIP.Text = "IP:  "
            LabelIP.ForeColor = Color.Black
        End If
        RenderQrCode()
        Return M_Socket.Start()
    End Function

    ''' <summary>
    ''' Its events are wired with AddHandler and RemoveHandler in the methods above, not with
    ''' Handles clauses.
    ''' </summary>
    Private WithEvents M_Socket As SocketListener
    ''' <summary>
    ''' Can be raised off the UI thread; AddLog and SetBarcodeText check InvokeRequired themselves.
    ''' _webServer is set in ButtonStartListening before the listener starts.
    ''' </summary>
    Private Sub Listener_BarcodeScanned(sender As Object, e As BarcodeEventArgs, socket As System.Net.Sockets.Socket)
        SetBarcodeText(e.Barcode)
        AddLog(e.Barcode)
        _webServer.ReceiveParameter = e.Barcode
        ' Every received barcode is answered with the "OK" set.
        SetAndSendParameters("OK", socket)
    End Sub

    Private Sub AddLog(pText As String)
        If (Me.InvokeRequired) Then
            Invoke(New AddLogDelegate(AddressOf AddLog), pText)
        Else
            ListBoxMessages.Items.Insert(0, pText)
            ' Newest entries go first; the 21st insert removes index 20, so at most 20 lines
            ' remain.
            If (ListBoxMessages.Items.Count > 20) Then ListBoxMessages.Items.RemoveAt(20)
        End If
    End Sub

    Private Sub SetBarcodeText(pText As String)
        If (Me.InvokeRequired) Then
            Invoke(New AddLogDelegate(AddressOf SetBarcodeText), pText)
        End If
    End Sub

    Private Sub RichTextBoxPort_TextChanged(sender As Object, e As EventArgs) Handles RichTextBoxPort.TextChanged
        ' Clearing the text raises this event again with "", which passes the check. For example,
        ' "70000" or "abc" is cleared with a message, while "6525" is kept.
        If RichTextBoxPort.Text <> "" AndAlso (Not IsNumeric(RichTextBoxPort.Text) OrElse Not (CDbl(RichTextBoxPort.Text) <= 65535)) Then
            RichTextBoxPort.Text = ""
            MessageBox.Show("Only digits till 65535")
        End If
    End Sub

    Private Sub ButtonStartListening_Click(sender As Object, e As EventArgs) Handles ButtonStartListening.Click
        ' The old listener is stopped and given a short pause before a new one binds to the port.
        CloseSocket()
        Threading.Thread.Sleep(100)
        _webServer = New clsWebServer()
        _webServer.Port = RichTextBoxPort.Text
        _webServer.UseEndOfTransmission = CheckBoxUseEndOfTransmission.Checked
        ReadGridRows()
        ' ToList copies the rows, so grid edits after starting do not change what the running
        ' service sends.
        _webServer.SendParameters = _bindingListParameterToSend.ToList

        ' IsNumeric is False for an empty string, so an empty port goes to the message branch.
        If Not String.IsNullOrEmpty(_webServer.Port) And IsNumeric(_webServer.Port) Then
            InitSocketScanner(CInt(_webServer.Port), _webServer.UseEndOfTransmission)
            ButtonStartListening.Text = "Restart Service"
        Else
            MessageBox.Show("Port Field is empty.")
            ButtonStartListening.Text = "Start Service"
        End If
    End Sub

    Private Sub ButtonDeleteRow_Click(sender As Object, e As EventArgs) Handles ButtonDeleteRow.Click
        ' Reading the rows first aligns the list index for index with the grid, whose new-row
        ' placeholder comes last and is skipped.
        ReadGridRows()
        If _bindingListParameterToSend.Any() AndAlso (Not IsNothing(DataGridViewParametersToSend.CurrentRow) And Not IsNothing(DataGridViewParametersToSend.CurrentCell)) Then
            Dim selectedRowIndex As Integer = -1
            If DataGridViewParametersToSend.SelectedRows.Count > 0 Then
                selectedRowIndex = DataGridViewParametersToSend.SelectedRows(0).Index
            ElseIf DataGridViewParametersToSend.SelectedCells.Count > 0 Then
                selectedRowIndex = DataGridViewParametersToSend.SelectedCells(0).RowIndex
            Else
                MessageBox.Show("No Row selected.")
                Return
            End If

            ' An index equal to Count is the placeholder row. With 6 parameters, selecting grid
            ' row 6 removes nothing.
            If Not selectedRowIndex = _bindingListParameterToSend.Count Then
                ' The same index is removed from both the list and the grid, so they stay aligned.
                _bindingListParameterToSend.RemoveAt(selectedRowIndex)
                DataGridViewParametersToSend.Rows.RemoveAt(selectedRowIndex)
            End If
        End If
    End Sub

    Private Sub SetAndSendParameters(pResult As String, pSocket As System.Net.Sockets.Socket)

        ' Uses the server's snapshot, not the grid, and passes pResult so the XML is built for
        ' that result set.
        Dim xmlDocSendParameter = ModuleWebService.CreateXmlDocumentFromString(_webServer.SendParameters, pResult).InnerXml.ToString
        ' The reply goes back on the same socket that delivered the barcode.
        M_Socket.SendString(pSocket, xmlDocSendParameter)
    End Sub

#End Region

#Region "Helper Functions"

    Private Sub RenderQrCode()
        Dim qrText As String = CreateAndSetQRCodeString()
        ' Error correction level M is used.
        Dim ecc As QRCodeGenerator.ECCLevel = QRCodeGenerator.ECCLevel.M
        Using generator = New QRCodeGenerator()
            Using codeData = generator.CreateQrCode(qrText, ecc)
                Using codeImage = New QRCode(codeData)
                    Dim oldImage = PictureBoxQRCode.BackgroundImage
                    ' In QRCoder, 20 is the pixel size of each module, black on white, with no
                    ' icon and with the quiet zone drawn.
                    PictureBoxQRCode.BackgroundImage = codeImage.GetGraphic(20, Color.Black, Color.White, Nothing, 0, 6, True)
                    ' The previous bitmap is disposed only after it has been replaced, so the box
                    ' never holds a disposed image.
                    If oldImage IsNot Nothing Then oldImage.Dispose()
                    PictureBoxQRCode.Size = New Size(PictureBoxQRCode.Width, PictureBoxQRCode.Height)
                    PictureBoxQRCode.SizeMode = PictureBoxSizeMode.CenterImage
                    ' The last setting wins: the image is stretched to fill the box.
                    PictureBoxQRCode.SizeMode = PictureBoxSizeMode.StretchImage
                End Using
            End Using
        End Using
    End Sub

    Private Function CreateAndSetQRCodeString() As String
        ' https://scantxm.example/?CONNECTTOPC:3000:<ip>:<port>:<port + 1>:<useEndOfTransmission: True/False>:False
        Dim strBuild As New StringBuilder()
        Dim listenerPortToConnect As Integer
        Try
            strBuild.Append("https://scantxm.example/?")
            strBuild.Append("CONNECTTOPC:")
            strBuild.Append("3000") ' fixed port where the application is listening on
            strBuild.Append(":")
            strBuild.Append(M_Socket.GetIPAdress().ToString()) ' ipAddress of PC
            strBuild.Append(":")
            strBuild.Append(RichTextBoxPort.Text) ' port of scanTXM
            strBuild.Append(":")
            ' The second port is the scanner's port plus one. For example, "5555" gives 5556; an
            ' empty or non-numeric port gives 6070.
            If String.IsNullOrEmpty(RichTextBoxPort.Text) Then
                listenerPortToConnect = 6070
            Else
                If Integer.TryParse(RichTextBoxPort.Text, listenerPortToConnect) Then
                    listenerPortToConnect += 1 ' increasing
                Else
                    listenerPortToConnect = 6070
                End If
            End If
            ' With port 5555 and the flag checked, the string ends in ":5555:5556:True:False".
            strBuild.Append(listenerPortToConnect.ToString()) ' listener port, scantx Client
            strBuild.Append(":")
            strBuild.Append(CheckBoxUseEndOfTransmission.Checked.ToString()) ' endOfTransmission?
            strBuild.Append(":")
            strBuild.Append(False.ToString()) ' not used

        Catch ex As Exception
            ' Any exception while building replaces the whole string with an error message, and
            ' that message is what the QR code then encodes.
            strBuild.Clear()
            strBuild.Append("Problem listening on IP/Port!")
        End Try
        Return strBuild.ToString()
    End Function

#End Region

End Class
