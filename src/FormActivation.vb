' A Windows Forms dialog that activates the product license. It sends the customer name, password,
' Lizenz.PCID and the computer name to a web service, and stores the returned key and customer in
' Settings. It then re-initializes Lizenz from Settings and shows the result in a status label, an
' indicator picture and the public isactive flag. The load handler only displays the state Lizenz
' already holds, while tryToActivate can contact the service first. Other handlers expand the form
' to show key details, clear the stored settings, or open the manual-registration and test-account
' forms.
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.ComponentModel

Imports System.Management
Imports ScanTX.biz.telmedor.srv

Public Class FormActivation
    ''' <summary>
    ''' True while the detail area is collapsed; PictureBox1_Click flips it on every click, so the
    ''' grow and shrink moves always alternate and the controls return to their designer positions.
    ''' </summary>
    Private arrowdown As Boolean = True
    ''' <summary>
    ''' Becomes True only when the license has unlimited runtime or an expiry date still in the
    ''' future; callers can read it after the form loads or after tryToActivate.
    ''' </summary>
    Public isactive As Boolean
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        isactive = False


        ' Prefills the customer box with the last stored customer, so a refresh normally needs
        ' only the password.
        If Settings.Costumer <> "" Then
            TextBoxKunde.Text = Settings.Costumer
        End If

    End Sub
    Private Sub Registration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form see key presses before its child controls do.
        Me.KeyPreview = True
        PictureBox1.Image = My.Resources.br_down
        If (Lizenz.Licensed Or Lizenz.TestLicense) Then
            ButtonAktivieren.Text = "Refresh"
            ' Unlimited runtime wins over the date check. Otherwise, an ExpireDate one hour ahead
            ' gives TotalSeconds 3600 > 0 and counts as activated, while one a second in the past
            ' is negative and falls through.
            If Lizenz.Feature(Lizenz.Features.UnlimitedRunTime) Then
                PictureBox1.Visible = True
                LabelAktivierungstext.Text = "This Product is activated."
                isactive = True
            ElseIf Lizenz.ExpireDate.Subtract(Now).TotalSeconds > 0 Then
                PictureBox1.Visible = True
                LabelAktivierungstext.Text = "This Product is activated."
                isactive = True
            Else
                ' An expired license with no key leaves the designer's label text and keeps
                ' isactive False from the constructor.
                If Lizenz.KeyExist Then
                    PictureBox1.Visible = False
                    LabelAktivierungstext.Text = "Product activation failed. Please try again."
                    isactive = False
                End If
            End If
        Else
            PictureBox1.Visible = False
            LabelAktivierungstext.Text = "This Product is NOT activated."
            isactive = False
        End If
    End Sub

    ''' <summary>
    ''' Returns True only if Lizenz, after being re-initialized from Settings, reports unlimited
    ''' runtime or an unexpired date. With fromsetting True, the web call is skipped and only the
    ''' stored key is re-evaluated. After Me.Close, execution still continues, so the return value
    ''' reflects the new key.
    ''' </summary>
    Public Function tryToActivate(ByVal fromsetting As Boolean) As Boolean
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Makes later requests send their body without first waiting for a 100-Continue reply;
            ' this is a process-wide ServicePointManager setting.
            System.Net.ServicePointManager.Expect100Continue = False
            Dim isresult As Boolean = False
            If fromsetting = False Then
                Dim searchsrv = New WellaNorWebService
                Dim details As New CheckLicenseResult
                System.Net.ServicePointManager.Expect100Continue = False
                details = searchsrv.checkLicense(TextBoxKunde.Text, TextBoxPassword.Text, "SCANTX", Lizenz.PCID, My.Computer.Name)
                If details.active = True Then
                    MsgBox("This Product is now activated.", MsgBoxStyle.Information)
                    ' These values are written before Lizenz.Initialize below reads them back, so
                    ' the check that follows sees the newly issued key.
                    Settings.Response = details.licenseKey
                    Settings.Costumer = TextBoxKunde.Text
                    Me.Close()
                Else
                    ' On rejection Settings is untouched, and the re-initialization below
                    ' re-checks whatever key was stored earlier.
                    MsgBox("Product activation failed. Please check your data entered.", MsgBoxStyle.Critical)
                End If
            End If

            ' hier Feature abprüfen und activate, otherwirse reject
            Lizenz.Initialize(Settings.Response, Settings.Costumer)
            PictureBox1.Image = My.Resources.br_down
            ' Expiry is measured against the local clock (Now), so the result depends on the
            ' machine's date.
            If Lizenz.Feature(Lizenz.Features.UnlimitedRunTime) = True Or (Lizenz.ExpireDate.Subtract(Now).TotalSeconds > 0) Then
                ButtonAktivieren.Text = "Refresh"
                If Lizenz.Feature(Lizenz.Features.UnlimitedRunTime) Then
                    PictureBox1.Visible = True
                    LabelAktivierungstext.Text = "This Product is activated."
                    isresult = True
                    isactive = True
                ElseIf Lizenz.ExpireDate.Subtract(Now).TotalSeconds > 0 Then
                    PictureBox1.Visible = True
                    LabelAktivierungstext.Text = "This Product is activated."
                    isresult = True
                    isactive = True
                Else
                    If Lizenz.KeyExist Then
                        PictureBox1.Visible = False
                        LabelAktivierungstext.Text = "Product activation failed. Please try again."
                    End If
                End If

            Else
                ' isactive is not changed on this path, so it keeps its previous value.
                PictureBox1.Visible = False
                LabelAktivierungstext.Text = "This Product is NOT activated."
            End If
            Me.Cursor = Cursors.Arrow
            Return isresult
        Catch ex As Exception
            ' Any failure, including network or service errors, only shows a message; control then
            ' reaches Return False.
            MsgBox("Activation:" & ex.Message, MsgBoxStyle.Critical)
            Me.Cursor = Cursors.Arrow
        End Try
        Return False

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAktivieren.Click
        tryToActivate(False)
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Every moved control and the form height shift by the same 50 pixels. For example, a form
        ' 200 high becomes 250 and each control's Y grows by 50; collapsing subtracts exactly the
        ' same amount.
        Dim offset As Integer = 50
        If arrowdown Then
            PictureBox1.Image = My.Resources.br_up
            Me.Size = New System.Drawing.Size(Me.Size.Width, Me.Size.Height + offset)
            Me.LabelKunde.Location = New System.Drawing.Point(Me.LabelKunde.Location.X, Me.LabelKunde.Location.Y + offset)
            Me.LabelPassword.Location = New System.Drawing.Point(Me.LabelPassword.Location.X, Me.LabelPassword.Location.Y + offset)
            Me.TextBoxKunde.Location = New System.Drawing.Point(Me.TextBoxKunde.Location.X, Me.TextBoxKunde.Location.Y + offset)
            Me.TextBoxPassword.Location = New System.Drawing.Point(Me.TextBoxPassword.Location.X, Me.TextBoxPassword.Location.Y + offset)
            Me.ButtonAktivieren.Location = New System.Drawing.Point(Me.ButtonAktivieren.Location.X, Me.ButtonAktivieren.Location.Y + offset)
            Me.ButtonManuellAktivieren.Location = New System.Drawing.Point(Me.ButtonManuellAktivieren.Location.X, Me.ButtonManuellAktivieren.Location.Y + offset)
            Me.ButtonLizenzlöschen.Location = New System.Drawing.Point(Me.ButtonLizenzlöschen.Location.X, Me.ButtonLizenzlöschen.Location.Y + offset)
            Me.ButtonLicenseReq.Location = New System.Drawing.Point(Me.ButtonLicenseReq.Location.X, Me.ButtonLicenseReq.Location.Y + offset)

            ' The "d" format prints the short date in the current culture, and the Boolean values
            ' print as True or False.
            LabelKeyInformation.Text = "Laufzeit:" & Lizenz.ExpireDate.ToString("d") & vbCrLf & "Unlimited Runtime:" & Lizenz.Feature(Lizenz.Features.UnlimitedRunTime).ToString & _
                                       vbCrLf & "Feature:          " & Lizenz.Feature(Lizenz.Features.CGA).ToString & vbCrLf & "Vollversion:      " & Lizenz.Licensed.ToString

            arrowdown = False
        Else
            PictureBox1.Image = My.Resources.br_down
            Me.Size = New System.Drawing.Size(Me.Size.Width, Me.Size.Height - offset)
            Me.LabelKunde.Location = New System.Drawing.Point(Me.LabelKunde.Location.X, Me.LabelKunde.Location.Y - offset)
            Me.LabelPassword.Location = New System.Drawing.Point(Me.LabelPassword.Location.X, Me.LabelPassword.Location.Y - offset)
            Me.TextBoxKunde.Location = New System.Drawing.Point(Me.TextBoxKunde.Location.X, Me.TextBoxKunde.Location.Y - offset)
            Me.TextBoxPassword.Location = New System.Drawing.Point(Me.TextBoxPassword.Location.X, Me.TextBoxPassword.Location.Y - offset)
            Me.ButtonAktivieren.Location = New System.Drawing.Point(Me.ButtonAktivieren.Location.X, Me.ButtonAktivieren.Location.Y - offset)
            Me.ButtonManuellAktivieren.Location = New System.Drawing.Point(Me.ButtonManuellAktivieren.Location.X, Me.ButtonManuellAktivieren.Location.Y - offset)
            Me.ButtonLizenzlöschen.Location = New System.Drawing.Point(Me.ButtonLizenzlöschen.Location.X, Me.ButtonLizenzlöschen.Location.Y - offset)
            Me.ButtonLicenseReq.Location = New System.Drawing.Point(Me.ButtonLicenseReq.Location.X, Me.ButtonLicenseReq.Location.Y - offset)
            LabelKeyInformation.Text = ""

            arrowdown = True
        End If
    End Sub

    Private Sub LabelKeyInformation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelKeyInformation.Click

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonManuellAktivieren.Click
        ' Opened modeless, so this form stays usable while it is shown.
        Dim newform As New FormManualRegistration
        newform.Show()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLizenzlöschen.Click
        ' Only the stored Settings values are cleared; Lizenz in memory keeps its current state
        ' until the next Initialize, so the status shown here does not change.
        Settings.Response = Nothing
        Settings.Costumer = Nothing
        Settings.Company = Nothing
        MsgBox("reset successful", MsgBoxStyle.Information)
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub FormActivation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
    End Sub

    Private Sub ButtonLicenseReq_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLicenseReq.Click
        Dim newform As New FormRequestTestAccount
        ' Opened modally, so this form waits until the request form is closed.
        newform.ShowDialog()
    End Sub


    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

    End Sub
End Class
