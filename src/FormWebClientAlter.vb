' Provides a dialog for editing a web client's name, comment, server, port, DNS flag, credentials
' and its send and receive parameter lists, plus a button that sends each send value over a socket
' to test the connection. ShowDialog and Show fill the text boxes from a given or newly created
' client before the form loads. The Load handler then binds both grids to the client's own
' parameter lists and points the socket helper at the entered server and port. The form's fields
' are written back to the client only when Save set _canceled to False. ShowDialog restores the
' parameter lists from copies when the dialog ends any other way.
Imports System.ComponentModel

Public Class FormWebClientAlter
    ''' <summary>
    ''' Both binding lists wrap the client's parameter lists rather than copies, so grid edits
    ''' change the client directly; ToList later takes a snapshot of them.
    ''' </summary>
    Friend _bindingListSendWebClientLine As BindingList(Of clsClientSendParameter) = Nothing
    Friend _bindingListReceiveWebClientLine As BindingList(Of clsClientReceiveParameter) = Nothing

    Private WithEvents m_Server As SocketStuff
    ''' <summary>
    ''' Starts True so that closing the window any way other than Save counts as a cancel.
    ''' </summary>
    Private _canceled As Boolean = True
    Private _webClient As clsWebClient = Nothing
    Private _isNew As Boolean = False
    ''' <summary>
    ''' Set by Show; tells the Save handler to copy the fields into the client and persist it
    ''' itself, because Show does not wait for the form to close.
    ''' </summary>
    Private _show As Boolean = False
    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Returns the edited client after Save, or Nothing after Cancel or a plain close. When
    ''' pNewWebService is True, pWebClient is ignored and a fresh client with a generated unique
    ''' name is edited instead.
    ''' </summary>
    Public Overloads Function ShowDialog(pWebClient As clsWebClient, Optional pNewWebService As Boolean = False) As clsWebClient
        If Not pNewWebService Then
            If Not IsNothing(pWebClient) Then
                _webClient = pWebClient
                RichTextBoxWebServiceName.Text = _webClient.WebClientName
                RichTextBoxWebServiceComment.Text = _webClient.Comment
                RichTextBoxWebServiceServer.Text = _webClient.WebServiceServer
                RichTextBoxWebServicePort.Text = _webClient.WebServicePort
                CheckBoxWebServiceDnsLookup.Checked = _webClient.DNS
                RichTextBoxWebServiceUser.Text = _webClient.User
                RichTextBoxWebServicePassword.Text = _webClient.Password
            End If
        Else
            _webClient = New clsWebClient
            RichTextBoxWebServiceComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy")
            Dim pWebServices = XmlObject(Of clsWebClient).LoadAll
            Dim pWebServiceName As String = "WebClient"
            Dim pNr As Integer = 1
            ' Each match bumps the number and sets i to -1, so the scan restarts from the first
            ' entry. For example, with WebClient1 and WebClient2 saved, pNr ends at 3. The final
            ' name clashes with no loaded name.
            For i = 0 To pWebServices.Count - 1
                If (pWebServiceName & pNr.ToString) = pWebServices(i).WebClientName Then
                    pNr += 1
                    i = -1
                End If
            Next
            RichTextBoxWebServiceName.Text = pWebServiceName & pNr.ToString
        End If

        ' The grids edit the client's own parameters, so Cancel puts back these copies.
        Dim lParametersSend = _webClient?.ParametersSend?.Select(Function(x) New clsClientSendParameter With {.GUID = x.GUID, .Comment = x.Comment, .Name = x.Name, .Value = x.Value, .Offset = x.Offset, .Length = x.Length}).ToList()
        ' If a parameter list is Nothing, its copy is Nothing too, and a cancel puts Nothing back.
        Dim lParametersReceive = _webClient?.ParametersReceive?.Select(Function(x) New clsClientReceiveParameter With {.GUID = x.GUID, .Comment = x.Comment, .Name = x.Name, .Value = x.Value, .Show = x.Show}).ToList()
        ' The client must already be set at this point, because the Load handler raised here binds
        ' the grids to its lists.
        MyBase.ShowDialog()
        ' _canceled is read after the modal loop ends, so only a Save click that set it to False
        ' gets the fields written back.
        If Not IsNothing(_webClient) And Not _canceled Then
            _webClient.WebClientName = RichTextBoxWebServiceName.Text
            _webClient.Comment = RichTextBoxWebServiceComment.Text
            _webClient.WebServiceServer = RichTextBoxWebServiceServer.Text
            _webClient.WebServicePort = RichTextBoxWebServicePort.Text
            _webClient.DNS = CheckBoxWebServiceDnsLookup.Checked
            _webClient.User = RichTextBoxWebServiceUser.Text
            _webClient.Password = RichTextBoxWebServicePassword.Text
            _webClient.ParametersSend = _bindingListSendWebClientLine.ToList()
            _webClient.ParametersReceive = _bindingListReceiveWebClientLine.ToList()
            Return _webClient
        End If
        ' Cancelled or closed: the grids may have added, removed or edited entries in the client's
        ' lists, so the snapshots taken before showing replace them.
        If Not IsNothing(_webClient) Then
            _webClient.ParametersSend = lParametersSend
            _webClient.ParametersReceive = lParametersReceive
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Same preparation as ShowDialog, but the form is modeless and this returns as soon as it is
    ''' shown. Saving happens in the Save handler through the _show flag, and no snapshots are kept
    ''' for a cancel.
    ''' </summary>
    Public Overloads Function Show(pWebClient As clsWebClient, Optional pNewWebService As Boolean = False) As clsWebClient
        _show = True
        If Not pNewWebService Then
            If Not IsNothing(pWebClient) Then
                _webClient = pWebClient
                RichTextBoxWebServiceName.Text = _webClient.WebClientName
                RichTextBoxWebServiceComment.Text = _webClient.Comment
                RichTextBoxWebServiceServer.Text = _webClient.WebServiceServer
                RichTextBoxWebServicePort.Text = _webClient.WebServicePort
                CheckBoxWebServiceDnsLookup.Checked = _webClient.DNS
                RichTextBoxWebServiceUser.Text = _webClient.User
                RichTextBoxWebServicePassword.Text = _webClient.Password
            End If
        Else
            _webClient = New clsWebClient
            RichTextBoxWebServiceComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy")
            Dim pWebServices = XmlObject(Of clsWebClient).LoadAll
            Dim pWebServiceName As String = "WebClient"
            Dim pNr As Integer = 1
            For i = 0 To pWebServices.Count - 1
                If (pWebServiceName & pNr.ToString) = pWebServices(i).WebClientName Then
                    pNr += 1
                    i = -1
                End If
            Next
            RichTextBoxWebServiceName.Text = pWebServiceName & pNr.ToString
        End If

        MyBase.Show()
        If Not IsNothing(_webClient) And Not _canceled Then
            _webClient.WebClientName = RichTextBoxWebServiceName.Text
            _webClient.Comment = RichTextBoxWebServiceComment.Text
            _webClient.WebServiceServer = RichTextBoxWebServiceServer.Text
            _webClient.WebServicePort = RichTextBoxWebServicePort.Text
            _webClient.DNS = CheckBoxWebServiceDnsLookup.Checked
            _webClient.User = RichTextBoxWebServiceUser.Text
            _webClient.Password = RichTextBoxWebServicePassword.Text
            _webClient.ParametersSend = _bindingListSendWebClientLine.ToList()
            _webClient.ParametersReceive = _bindingListReceiveWebClientLine.ToList()
            Return _webClient
        End If
        Return Nothing
    End Function

    Private Sub FormWebServiceAlter_Load(sender As Object, e As EventArgs) Handles Me.Load
        RefreshItems()
        ' RefreshItems runs first because it needs only _webClient. The socket helper is created
        ' next, and then the server and port are set from the text boxes already filled by
        ' ShowDialog or Show.
        m_Server = New SocketStuff
        ' m_Server_OnAntwort has no Handles clause, so this subscription is what routes replies to
        ' the response label.
        AddHandler m_Server.OnAntwort, AddressOf m_Server_OnAntwort
        SetServer()
        SetPort()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        ' In modal use the caller copies the fields after ShowDialog returns. In modeless use
        ' nobody is waiting, so the copy and the XML save happen here.
        If _show Then
            _webClient.WebClientName = RichTextBoxWebServiceName.Text
            _webClient.Comment = RichTextBoxWebServiceComment.Text
            _webClient.WebServiceServer = RichTextBoxWebServiceServer.Text
            _webClient.WebServicePort = RichTextBoxWebServicePort.Text
            _webClient.DNS = CheckBoxWebServiceDnsLookup.Checked
            _webClient.User = RichTextBoxWebServiceUser.Text
            _webClient.Password = RichTextBoxWebServicePassword.Text
            _webClient.ParametersSend = _bindingListSendWebClientLine.ToList()
            _webClient.ParametersReceive = _bindingListReceiveWebClientLine.ToList()
            XmlObject(Of clsWebClient).Save(_webClient)
        End If
        RaiseEvent ItemChanged(Me, EventArgs.Empty)
        ' Must be set before Close, because ShowDialog checks it once Close ends the modal loop.
        _canceled = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prefers the first fully selected row and falls back to the row of the first selected cell.
    ''' Returns Nothing when nothing is selected. DataBoundItem is the list element itself, so the
    ''' result can be removed from the client's list by reference.
    ''' </summary>
    Private Function GetSelectedSendParameter() As clsClientSendParameter
        If Not IsNothing(DataGridViewSendParameters.SelectedRows) AndAlso DataGridViewSendParameters.SelectedRows.Count > 0 Then
            Return DataGridViewSendParameters.SelectedRows(0).DataBoundItem
        ElseIf Not IsNothing(DataGridViewSendParameters.SelectedCells) AndAlso DataGridViewSendParameters.SelectedCells.Count > 0 Then
            Dim selectedRow = DataGridViewSendParameters.Rows(DataGridViewSendParameters.SelectedCells(0).RowIndex)
            Return selectedRow.DataBoundItem
        End If
        Return Nothing
    End Function

    Private Function GetSelectedReceiveParameter() As clsClientReceiveParameter
        If Not IsNothing(DataGridViewReceiveParameters.SelectedRows) AndAlso DataGridViewReceiveParameters.SelectedRows.Count > 0 Then
            Return DataGridViewReceiveParameters.SelectedRows(0).DataBoundItem
        ElseIf Not IsNothing(DataGridViewReceiveParameters.SelectedCells) AndAlso DataGridViewReceiveParameters.SelectedCells.Count > 0 Then
            Dim selectedRow = DataGridViewReceiveParameters.Rows(DataGridViewReceiveParameters.SelectedCells(0).RowIndex)
            Return selectedRow.DataBoundItem
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Removes the entry from the client's list, not from the binding list, so the grid raises no
    ''' change notification. The grid shows the removal once RefreshItems rebinds.
    ''' </summary>
    Private Function DeleteSelectedSendParameter() As Boolean
        Dim selectedparameter = GetSelectedSendParameter()
        If _webClient.ParametersSend.Remove(selectedparameter) Then
            Return True
        End If
        Return False
    End Function

    Private Function DeleteReceivedParameter() As Boolean
        Dim selectedparameter = GetSelectedReceiveParameter()
        If _webClient.ParametersReceive.Remove(selectedparameter) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Creates empty lists when the client has none, so the binding lists always wrap a real list
    ''' that later edits and ToList calls can rely on. Each call replaces both binding lists and
    ''' rebinds the grids.
    ''' </summary>
    Private Sub RefreshItems()
        If IsNothing(_webClient.ParametersSend) Then
            _webClient.ParametersSend = New List(Of clsClientSendParameter)
        End If
        _bindingListSendWebClientLine = New BindingList(Of clsClientSendParameter)(_webClient.ParametersSend)
        DataGridViewSendParameters.DataSource = _bindingListSendWebClientLine

        If IsNothing(_webClient.ParametersReceive) Then
            _webClient.ParametersReceive = New List(Of clsClientReceiveParameter)
        End If
        _bindingListReceiveWebClientLine = New BindingList(Of clsClientReceiveParameter)(_webClient.ParametersReceive)
        DataGridViewReceiveParameters.DataSource = _bindingListReceiveWebClientLine
    End Sub

    Private Sub TabControlParameters_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControlParameters.SelectedIndexChanged
        RefreshItems()
    End Sub

    Private Sub ButtonSendReplaceValueForMarkedLine_Click(sender As Object, e As EventArgs) Handles ButtonSendReplaceValueForMarkedLine.Click
        Dim myrow As DataGridViewRow = DataGridViewSendParameters.CurrentRow
        If Not IsNothing(myrow) Then
            Dim mycell As DataGridViewCell = DataGridViewSendParameters.CurrentCell
            If Not IsNothing(mycell) Then
                If Not mycell.OwningColumn.DataPropertyName.Equals("Value") Then
                    MsgBox("Select cell in Value column.")
                    Exit Sub
                End If

                Dim mFrmSelectConversion As New frmSelectConversion
                ' Passes the row's current Offset and Length to the conversion picker. Empty cells
                ' fail in CInt.
                mFrmSelectConversion.ShowDialog(CInt(myrow.Cells("Offset").Value), CInt(myrow.Cells("Length").Value))
                ' A contype of "-" means the picker was left without a choice, and the row stays
                ' unchanged. Otherwise the value becomes the conversion type followed by the regex
                ' text, and Offset and Length are overwritten only when the picker returned them.
                If mFrmSelectConversion.contype <> "-" Then
                    Dim contype = mFrmSelectConversion.contype & mFrmSelectConversion.regextxt
                    Dim OffsetInherit = mFrmSelectConversion.regexOffset
                    Dim LengthInherit = mFrmSelectConversion.regexLength

                    If contype <> "" Then mycell.Value = contype
                    If Not IsNothing(OffsetInherit) Then
                        myrow.Cells("Offset").Value = OffsetInherit
                    End If
                    If Not IsNothing(LengthInherit) Then
                        myrow.Cells("Length").Value = LengthInherit
                    End If

                End If
            Else
                MsgBox("Please select the cell you want to change.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Accepts only whole numbers from 0 to 9999 in the Offset and Length columns. "12345" has five
    ''' digits and is rejected, while "0012" parses to 12 and passes. Setting e.Cancel keeps the
    ''' cell in edit mode until the entry is valid.
    ''' </summary>
    Private Sub DataGridViewSendParameters_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles DataGridViewSendParameters.CellValidating
        If Not e Is Nothing Then
            If DataGridViewSendParameters.Columns(e.ColumnIndex).Name = "Offset" Or DataGridViewSendParameters.Columns(e.ColumnIndex).Name = "Length" Then
                Dim Zahl As Integer
                If Integer.TryParse(e.FormattedValue.ToString(), Zahl) = False Then
                    MsgBox("Only Digits Please.")
                    e.Cancel = True
                    Exit Sub
                Else
                    If Zahl < 0 Then
                        MsgBox("The Value must be a non-negative Number")
                        e.Cancel = True
                        Exit Sub
                    End If

                    If Zahl.ToString.Length > 4 Then
                        MsgBox("Not more than 4 Digits Please.")
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends each row's Value in grid order. Rows whose value is Nothing, such as the empty
    ''' new-entry row, are skipped. The loop stops at the first empty string. Each failed send
    ''' overwrites the label with the socket helper's last error.
    ''' </summary>
    Private Sub ButtonWebServiceTest_Click(sender As Object, e As EventArgs) Handles ButtonWebServiceTest.Click
        For i = 0 To DataGridViewSendParameters.Rows.Count - 1
            If Not IsNothing(DataGridViewSendParameters.Rows(i).Cells("Value").Value) Then
                Dim stTest = DataGridViewSendParameters.Rows(i).Cells("Value").Value.ToString
                If String.IsNullOrEmpty(stTest) Then Exit For
                If Not Send(stTest) Then
                    LabelResponce.Text = "Error: " & m_Server.LetzterFehler
                End If
            End If
        Next
    End Sub
    Private Sub m_Server_OnAntwort(sender As Object, e As SocketStuff.AntwortEventArgs)
        SetAntwort(e.Antwort)
    End Sub
    Private Delegate Sub SetLabelTextDelegate(pText As String)
    ''' <summary>
    ''' Replies may arrive on a thread other than the UI thread. In that case the call re-enters
    ''' itself through Invoke so the label is only touched on the UI thread.
    ''' </summary>
    Private Sub SetAntwort(pText As String)
        If Me.InvokeRequired = True Then
            Me.Invoke(New SetLabelTextDelegate(AddressOf SetAntwort), pText)
        Else
            LabelResponce.Text = pText
        End If
    End Sub
    Private Function Send(pBarcode As String) As Boolean
        Return m_Server.SendString(pBarcode)
    End Function


    Private Sub SetServer()
        ' With DNS lookup on, the host name is resolved and the resulting address is shown.
        ' Otherwise the text is used as the address and the label is hidden.
        If CheckBoxWebServiceDnsLookup.Checked Then
            Dim bIP = m_Server.ResolveDNS(RichTextBoxWebServiceServer.Text)
            m_Server.IPAdresse = bIP
            LabelServerIP.Text = bIP
        Else
            m_Server.IPAdresse = RichTextBoxWebServiceServer.Text
        End If
        LabelServerIP.Visible = CheckBoxWebServiceDnsLookup.Checked
    End Sub
    Private Sub SetPort()
        Dim iPort As Integer = 6060
        ' TryParse sets iPort to 0 when parsing fails, so the default of 6060 has to be assigned
        ' again here; "abc" therefore yields port 6060.
        If Not Integer.TryParse(RichTextBoxWebServicePort.Text, iPort) Then iPort = 6060
        m_Server.Port = iPort
    End Sub

    Private Sub CbDnsAufloesen_CheckedChanged(sender As Object, e As EventArgs)
        SetServer()
    End Sub

    ''' <summary>
    ''' The socket target follows the text boxes only when focus leaves them, so it always reflects
    ''' the last committed server and port before a test send.
    ''' </summary>
    Private Sub RichTextBoxWebServiceServer_Leave(sender As Object, e As EventArgs) Handles RichTextBoxWebServiceServer.Leave
        SetServer()
    End Sub

    Private Sub RichTextBoxWebServicePort_Leave(sender As Object, e As EventArgs) Handles RichTextBoxWebServicePort.Leave
        SetPort()
    End Sub
End Class
