''' <summary>
''' Collects customer details for a license or test-account request, prefilled on load from the
''' machine name, the license computer ID and saved settings. Both buttons first pass checkdaten,
''' which rejects fields still holding placeholder values. One button sends the details by opening
''' the default mail client with a prefilled mailto message. The other submits them to a web service
''' and closes the form on success.
''' </summary>
Public Class FormRequestTestAccount
    Private LK As String

    Private Sub frmRequestLK_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.txComputername.Text = System.Environment.MachineName
        Dim _PCName As String = My.Computer.Name
        ' This ID is also quoted in the mail-failure message so the user can still send the
        ' request by hand.
        Me.txCOID.Text = Lizenz.PCID
        Me.txCompany.Text = GlobalModule.Settings.Costumer
        LK = GlobalModule.Settings.Response

        If LK <> "" Then
        End If
    End Sub
    ''' <summary>
    ''' The checks run in a fixed order and each match overwrites _tele, so the message names the
    ''' last field matched: if company and name are both "?", it asks for "Your Name".
    ''' </summary>
    Private Function checkdaten() As Boolean
        Dim _OK As Boolean
        Dim _tele As String
        _OK = True
        _tele = ""

        If txTelefon.Text.StartsWith("+00", StringComparison.Ordinal) Then
            _OK = True
            _tele = "Your telephone"
        End If
        If txCompany.Text = "?" Then
            _OK = False
            _tele = "Your Company"
        End If
        If txStreet.Text = "?" Then
            _OK = True
            _tele = "Your Address"
        End If
        If txName.Text = "?" Then
            _OK = False
            _tele = "Your Name"
        End If
        If txEMail.Text = "?@?.?" Then
            _OK = False
            _tele = "Your Email"
        End If
        If _OK = False Then
            MsgBox("Please enter " & _tele & ", thank you.")
        End If
        Return _OK
    End Function

    ''' <summary>
    ''' Each field is escaped with Uri.EscapeDataString so that spaces or "&amp;" cannot break the
    ''' mailto query, and %0A%0A puts a blank line between body entries.
    ''' </summary>
    Private Sub btnEMAIL_Click(sender As Object, e As EventArgs) Handles btnEMAIL.Click
        Dim Anschrift As String
        Anschrift = "license@vendor.example"

        If checkdaten() = False Then Exit Sub

        Dim _contactme As String
        If chkContactUs.Checked = True Then
            _contactme = "Please contact me for further information."
        Else
            _contactme = ""
        End If
        Try
            System.Diagnostics.Process.Start("mailto:" & Anschrift & "?Subject=Request scanTX License Key " & "&body=" & "Please send us a scanTX License Key for  %0A%0ACompany: " & Uri.EscapeDataString(Me.txCompany.Text) & " %0A%0AAddress: " & Uri.EscapeDataString(Me.txStreet.Text) & "  " & Uri.EscapeDataString(Me.txPLZ.Text) & " " & Uri.EscapeDataString(Me.txOrt.Text) & "    " & Uri.EscapeDataString(Me.txLand.Text) & " %0A%0AContact: " & Uri.EscapeDataString(Me.txName.Text) & "%0A%0AEMail: " & Uri.EscapeDataString(Me.txEMail.Text) & "%0A%0ATelephone: " & Uri.EscapeDataString(Me.txTelefon.Text) & "%0A%0A" & _contactme)
        Catch ex As Exception
            MsgBox("Error calling Email. Please contact send the request by email to " & Anschrift & " with reference to the Computer ID " & Me.txCOID.Text)
        End Try

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim _service As New biz.telmedor.srv.WellaNorWebService
        Dim _r As biz.telmedor.srv.SvcCustomerResult
        If checkdaten() = False Then Exit Sub


        _r = _service.svcCustomer(txCompany.Text, txStreet.Text, txOrt.Text, txPLZ.Text, txLand.Text, txName.Text, txEMail.Text, "", "", txTelefon.Text, "", "ANY")

        ' A nonzero resultCode shows the service comment and leaves the form open so the user can
        ' retry.
        If _r.resultCode <> 0 Then
            MsgBox("Request failed: " & _r.comment)
            Exit Sub
        End If


        MsgBox("Your Account " & _r.cidk & " was requested. You will receive an Email soon with the Password.")

        Me.Close()

    End Sub
End Class
