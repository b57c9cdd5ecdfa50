''' <summary>
''' Lets the user enter a customer name and licence key, plus a company licence when the checkbox is
''' ticked, writes them into Settings and reruns Lizenz.Initialize to test them. If neither a full
''' nor a test licence results, the earlier Settings are restored and Lizenz is initialised again.
''' The checkbox swaps the company field for the personal authentication field.
''' </summary>
Public Class FormManualRegistration
    Private Sub btnCheck_Click(sender As Object, e As EventArgs) Handles btnCheck.Click
        ' Keep the current key, customer and company so a failed check can put them back.
        Dim backup =  Settings.Response
        Dim backupCostumer = Settings.Costumer
        Dim backupCompany = Settings.Company
        Settings.Costumer = txtKunde.Text
        Settings.Response = txtLicenceKey.Text
        If chkCompany.Checked = True Then
            Settings.Company = txtCompanyLicense.Text
        Else
            ' With the box unticked the company value is cleared, so the check runs on customer
            ' and key alone.
            Settings.Company = Nothing
        End If
        Lizenz.Initialize()
        If Lizenz.Licensed = True Or Lizenz.TestLicense = True Then
            MsgBox("activated", MsgBoxStyle.Information)
            Close()
        Else
            MsgBox("Activation failed!", MsgBoxStyle.Critical)
            Settings.Response = backup
            Settings.Costumer = backupCostumer
            Settings.Company = backupCompany
            ' Initialising again makes Lizenz reflect the restored values instead of the rejected
            ' key.
            Lizenz.Initialize()
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
        txtKunde.Text = Settings.Costumer
        txtPersonalAuthenification.Text = Lizenz.pcid
        Me.txtLicenceKey.Text = Settings.response
        txtCompanyLicense.Text = Settings.Company
        LblCompanyLicense.Visible = False
        txtCompanyLicense.Visible = False
        ' The lines below set the same visibility as the ticked branch of
        ' chkCompany_CheckedChanged, so the form opens in company mode whether or not the event
        ' fires here.
        chkCompany.Checked = True
        LblCompanyLicense.Visible = True
        txtCompanyLicense.Visible = True
        txtPersonalAuthenification.Visible = False
        lblAuthKey.visible = False
    End Sub

    Private Sub chkCompany_CheckedChanged(sender As Object, e As EventArgs) Handles chkCompany.CheckedChanged
        If chkCompany.Checked = True Then
            LblCompanyLicense.Visible = True
            txtCompanyLicense.Visible = True
            txtPersonalAuthenification.Visible = False
            lblAuthKey.Visible = False
        Else
            LblCompanyLicense.Visible = False
            txtCompanyLicense.Visible = False
            txtPersonalAuthenification.Visible = True
            lblAuthKey.Visible = True
        End If
    End Sub
End Class
