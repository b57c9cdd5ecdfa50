''' <summary>
''' Shows the application version and the license data read from ScanTX.Lizenz, filling the labels
''' on load and again each time the activation dialog closes.
''' </summary>
Public Class FormAbout

    Private Sub FormAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SetTextValues()

    End Sub

    Private Sub SetTextValues()

        LabelVersionText.Text = My.Application.Info.Version.ToString

        TextBoxPCID.Text = ScanTX.Lizenz.PCID
        TextBoxLK.Text = ScanTX.Lizenz.LK

        ' A 1 January 1970 expiry date is treated as no expiry and shown as a slash, while any
        ' other date is printed as day.month.year.
        If Not (ScanTX.Lizenz.ExpireDate.Day = 1 And ScanTX.Lizenz.ExpireDate.Month = 1 And ScanTX.Lizenz.ExpireDate.Year = 1970) Then
            LabelExpireDate.Text = ScanTX.Lizenz.ExpireDate.ToString("dd.MM.yyyy")
        Else
            LabelExpireDate.Text = "/"
        End If

        ' TestLicense is checked first, so a license with both flags set is shown as a test
        ' license.
        If ScanTX.Lizenz.TestLicense Then
            LabelLicenceType.Text = "Testlicence"
        ElseIf ScanTX.Lizenz.Licensed Then
            LabelLicenceType.Text = "Licenced"
        Else
            LabelLicenceType.Text = "Not licenced"
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("https://www.telmedor.example")
    End Sub

    Private Sub TextBoxPCID_TextChanged(sender As Object, e As EventArgs) Handles TextBoxPCID.TextChanged

    End Sub

    ''' <summary>
    ''' The values are reread only after the modal activation dialog closes, so a new activation
    ''' shows without reopening this form.
    ''' </summary>
    Private Sub LabelLicenceType_Click(sender As Object, e As EventArgs) Handles LabelLicenceType.Click
        Dim act As New FormActivation
        Call act.ShowDialog()
        Call SetTextValues()
        Me.Refresh()

    End Sub


    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

        Process.Start("https://scantx.telmedor.example")

    End Sub
End Class
