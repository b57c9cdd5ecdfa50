' Edits one SAP connection profile in a form that can be opened modally or modelessly. The boxes
' are filled from a given SapConfig. The SAP Logon button can pull server values in through
' Sap.Connect, and the test button tries a live connection. Save copies the boxes back into the
' object. Modally, ShowDialog returns that object, or Nothing unless Save was pressed; modelessly,
' Save writes it to disk through XmlObject and callers learn of it through ItemChanged.
Imports ScanTX.Sap
Imports ScanTX.Sap.SapConfig

Public Class FormSapConfigAlter
    'globale Variablen
    Private _sapConfig As SapConfig = Nothing
    ''' <summary>
    ''' Starts True, so closing the window any other way than Save, including the title-bar close
    ''' box, makes ShowDialog return Nothing; only ButtonSave_Click sets it False.
    ''' </summary>
    Private _cancel As Boolean = True
    Private _tutorial As Boolean = False
    ''' <summary>
    ''' Set only by Show; in that modeless mode Save writes the profile to disk itself, because the
    ''' caller gets no result back.
    ''' </summary>
    Private _show As Boolean = False

    ''' <summary>
    ''' Raised by every Save in both modes, before the form closes.
    ''' </summary>
    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)

    'Methoden
    Public Overloads Function ShowDialog(pSapConfig As SapConfig, Optional pTutorial As Boolean = False) As SapConfig

        ' In tutorial mode the required boxes start orange-red and the SAP Logon button yellow;
        ' the comment box is optional and keeps its colour.
        _tutorial = pTutorial
        If _tutorial Then
            Me.RichTextBoxConfigName.BackColor = System.Drawing.Color.OrangeRed
            Me.RichTextBoxApplicationServer.BackColor = System.Drawing.Color.OrangeRed
            Me.RichTextBoxClient.BackColor = System.Drawing.Color.OrangeRed
            Me.RichTextBoxLanguage.BackColor = System.Drawing.Color.OrangeRed
            Me.TextBoxPassword.BackColor = System.Drawing.Color.OrangeRed
            Me.RichTextBoxSystemNumber.BackColor = System.Drawing.Color.OrangeRed
            Me.RichTextBoxUser.BackColor = System.Drawing.Color.OrangeRed
            Me.ButtonSAPLogin.BackColor = System.Drawing.Color.LightYellow
        End If

        ' With Nothing the boxes stay empty and _sapConfig keeps its current value; Save creates a
        ' new SapConfig if it is still unset.
        If IsNothing(pSapConfig) = False Then
            _sapConfig = pSapConfig
            Me.RichTextBoxConfigName.Text = _sapConfig.ConfigName
            Me.RichTextBoxApplicationServer.Text = _sapConfig.ApplicationServer
            Me.RichTextBoxClient.Text = _sapConfig.Client
            Me.RichTextBoxLanguage.Text = _sapConfig.Language
            Me.TextBoxPassword.Text = _sapConfig.SapPassword
            Me.RichTextBoxSystemNumber.Text = _sapConfig.SystemNumber
            Me.RichTextBoxUser.Text = _sapConfig.SUser
            Me.RichTextBoxComment.Text = _sapConfig.Comment
        End If
        ' Blocks until the form closes, by which time Save or Cancel has set _cancel.
        MyBase.ShowDialog()

        If _cancel Then
            Return Nothing
        Else
            ' The comment is copied here because Save copies it only in modeless mode.
            _sapConfig.Comment = Me.RichTextBoxComment.Text
            Return _sapConfig
        End If
    End Function

    Public Overloads Function Show(pSapConfig As SapConfig, Optional pTutorial As Boolean = False) As SapConfig

        _show = True
        _tutorial = pTutorial
        If _tutorial Then
            Me.RichTextBoxConfigName.BackColor = System.Drawing.Color.OrangeRed
            Me.RichTextBoxApplicationServer.BackColor = System.Drawing.Color.OrangeRed
            Me.RichTextBoxClient.BackColor = System.Drawing.Color.OrangeRed
            Me.RichTextBoxLanguage.BackColor = System.Drawing.Color.OrangeRed
            Me.TextBoxPassword.BackColor = System.Drawing.Color.OrangeRed
            Me.RichTextBoxSystemNumber.BackColor = System.Drawing.Color.OrangeRed
            Me.RichTextBoxUser.BackColor = System.Drawing.Color.OrangeRed
            Me.ButtonSAPLogin.BackColor = System.Drawing.Color.LightYellow
        End If

        If IsNothing(pSapConfig) = False Then
            _sapConfig = pSapConfig
            Me.RichTextBoxConfigName.Text = _sapConfig.ConfigName
            Me.RichTextBoxApplicationServer.Text = _sapConfig.ApplicationServer
            Me.RichTextBoxClient.Text = _sapConfig.Client
            Me.RichTextBoxLanguage.Text = _sapConfig.Language
            Me.TextBoxPassword.Text = _sapConfig.SapPassword
            Me.RichTextBoxSystemNumber.Text = _sapConfig.SystemNumber
            Me.RichTextBoxUser.Text = _sapConfig.SUser
            Me.RichTextBoxComment.Text = _sapConfig.Comment
        End If
        ' Show returns at once without waiting for the user, so the check below sees _cancel as it
        ' was before the form opened; on a new form that is True and the result is Nothing.
        MyBase.Show()
        If _cancel Then
            Return Nothing
        Else
            _sapConfig.Comment = Me.RichTextBoxComment.Text
            Return _sapConfig
        End If
    End Function

    'Events
    Private Sub ButtonSAPLogin_Click(sender As Object, e As EventArgs) Handles ButtonSAPLogin.Click

        Dim lSap As Sap = New Sap
        Dim lSapConfig = lSap.Connect()

        If IsNothing(lSapConfig) = False Then

            ' Replaces the whole object but keeps its GUID, so the profile being edited stays one
            ' file; ConfigName and password are not taken from SAP Logon and are copied in from the
            ' boxes on Save.
            lSapConfig.GUID = _sapConfig.GUID
            _sapConfig = lSapConfig
            Me.RichTextBoxApplicationServer.Text = lSapConfig.ApplicationServer
            Me.RichTextBoxClient.Text = lSapConfig.Client
            Me.RichTextBoxLanguage.Text = lSapConfig.Language
            Me.RichTextBoxSystemNumber.Text = lSapConfig.SystemNumber
            Me.RichTextBoxUser.Text = lSapConfig.SUser
            ' Grey marks that SAP Logon values were taken over and replaces the tutorial's yellow
            ' hint.
            Me.ButtonSAPLogin.BackColor = System.Drawing.Color.LightGray
        End If
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click

        ' Edits already written into _sapConfig by a connection test stay in that object even
        ' though ShowDialog returns Nothing.
        _cancel = True
        Me.Close()
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click

        ' Null only when no profile was passed in; a fresh SapConfig is then filled from the
        ' boxes.
        If _sapConfig Is Nothing Then _sapConfig = New SapConfig
        With _sapConfig
            .ConfigName = Me.RichTextBoxConfigName.Text
            .ApplicationServer = Me.RichTextBoxApplicationServer.Text
            .Client = Me.RichTextBoxClient.Text
            .Language = Me.RichTextBoxLanguage.Text
            .SystemNumber = Me.RichTextBoxSystemNumber.Text
            .SUser = Me.RichTextBoxUser.Text
            .SapPassword = Me.TextBoxPassword.Text
            ' Only modeless use copies the comment and saves here; ShowDialog copies the comment
            ' after the form closes and does not save.
            If _show Then
                _sapConfig.Comment = Me.RichTextBoxComment.Text
                XmlObject(Of SapConfig).Save(_sapConfig)
            End If
        End With

        'Ausloesen bei Aenderungen
        RaiseEvent ItemChanged(Me, EventArgs.Empty)

        ' Must be set before Close so that ShowDialog, resuming after the modal loop, returns the
        ' edited object.
        _cancel = False
        Me.Close()
    End Sub

    Private Sub ButtonTestConnection_Click(sender As Object, e As EventArgs) Handles ButtonTestConnection.Click

        If IsFieldEmpty() = False Then
            ' Writes the boxes into the profile before testing so the test uses what is on screen;
            ' ConfigName and the comment are not touched.
            With _sapConfig
                .ApplicationServer = Me.RichTextBoxApplicationServer.Text
                .Client = Me.RichTextBoxClient.Text
                .Language = Me.RichTextBoxLanguage.Text
                .SystemNumber = Me.RichTextBoxSystemNumber.Text
                .SUser = Me.RichTextBoxUser.Text
                .SapPassword = Me.TextBoxPassword.Text

                ' A connection GetConnection already holds open counts as success and is left
                ' open; only one opened for the test is closed again.
                If GetConnection(_sapConfig).IsConnected Then
                    Me.ButtonTestConnection.BackColor = System.Drawing.Color.LightGreen
                    MsgBox("Tested successfully.")
                ElseIf GetConnection(_sapConfig).Connect(_sapConfig) Then
                    Me.ButtonTestConnection.BackColor = System.Drawing.Color.LightGreen
                    MsgBox("Tested successfully.")
                    GetConnection(_sapConfig).Disconnect()
                Else
                    Me.ButtonTestConnection.BackColor = System.Drawing.Color.Red
                    MsgBox("Test failed.")
                End If
            End With
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Tutorial feedback for one box: green as soon as it holds text, orange-red again when
    ''' emptied; outside tutorial mode colours stay as they are.
    ''' </summary>
    Private Sub TextBoxApplicationServer_TextChanged(sender As Object, e As EventArgs)
        If _tutorial Then
            Dim lTextBox As TextBox = CType(sender, TextBox)
            If lTextBox.Text.Length > 0 Then
                lTextBox.BackColor = System.Drawing.Color.LightGreen
            Else
                lTextBox.BackColor = System.Drawing.Color.OrangeRed
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the first free default name "Login Config" plus a number, with no space, starting at
    ''' 1; an empty list gives Login Config1.
    ''' </summary>
    Private Function SetNewName() As String
        Dim lSapConfigs As List(Of SapConfig) = XmlObject(Of SapConfig).LoadAll()
        Dim lNewConfigName = "Login Config"
        Dim lCount = 1
        For i = 0 To lSapConfigs.Count - 1
            If (lNewConfigName & lCount.ToString = lSapConfigs.Item(i).ConfigName) Then
                lCount = lCount + 1
                ' After a clash the number goes up and the scan restarts, since Next raises i back
                ' to 0. Example: with Login Config2 and Login Config1 in that order, 1 clashes at
                ' index 1, 2 then clashes at index 0, and 3 matches none, giving Login Config3.
                i = -1
            End If
        Next
        Return lNewConfigName & lCount.ToString
    End Function

    ''' <summary>
    ''' Returns True, after showing a message, when any box but the comment is empty; a box holding
    ''' only spaces counts as filled.
    ''' </summary>
    Private Function IsFieldEmpty() As Boolean
        If String.IsNullOrEmpty(RichTextBoxConfigName.Text) OrElse
            String.IsNullOrEmpty(RichTextBoxApplicationServer.Text) OrElse
            String.IsNullOrEmpty(RichTextBoxClient.Text) OrElse
            String.IsNullOrEmpty(RichTextBoxLanguage.Text) OrElse
            String.IsNullOrEmpty(RichTextBoxSystemNumber.Text) OrElse
            String.IsNullOrEmpty(RichTextBoxUser.Text) OrElse
            String.IsNullOrEmpty(TextBoxPassword.Text) Then
            MsgBox("Fill empty Fields.")
            Return True
        Else
            Return False
        End If
    End Function
End Class
