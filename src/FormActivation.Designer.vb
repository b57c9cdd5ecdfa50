<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormActivation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormActivation))
        Me.ButtonAktivieren = New System.Windows.Forms.Button
        Me.TextBoxKunde = New System.Windows.Forms.TextBox
        Me.TextBoxPassword = New System.Windows.Forms.TextBox
        Me.LabelKunde = New System.Windows.Forms.Label
        Me.LabelPassword = New System.Windows.Forms.Label
        Me.LabelAktivierungstext = New System.Windows.Forms.Label
        Me.LabelKeyInformation = New System.Windows.Forms.Label
        Me.ButtonManuellAktivieren = New System.Windows.Forms.Button
        Me.ButtonLizenzlöschen = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ButtonLicenseReq = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonAktivieren
        '
        Me.ButtonAktivieren.Location = New System.Drawing.Point(8, 113)
        Me.ButtonAktivieren.Name = "ButtonAktivieren"
        Me.ButtonAktivieren.Size = New System.Drawing.Size(236, 23)
        Me.ButtonAktivieren.TabIndex = 0
        Me.ButtonAktivieren.Text = "Activate"
        Me.ButtonAktivieren.UseVisualStyleBackColor = True
        Me.ButtonAktivieren.Visible = False
        '
        'TextBoxKunde
        '
        Me.TextBoxKunde.Location = New System.Drawing.Point(117, 61)
        Me.TextBoxKunde.Name = "TextBoxKunde"
        Me.TextBoxKunde.Size = New System.Drawing.Size(127, 20)
        Me.TextBoxKunde.TabIndex = 1
        Me.TextBoxKunde.Visible = False
        '
        'TextBoxPassword
        '
        Me.TextBoxPassword.Location = New System.Drawing.Point(117, 87)
        Me.TextBoxPassword.Name = "TextBoxPassword"
        Me.TextBoxPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxPassword.Size = New System.Drawing.Size(127, 20)
        Me.TextBoxPassword.TabIndex = 3
        Me.TextBoxPassword.Visible = False
        '
        'LabelKunde
        '
        Me.LabelKunde.Location = New System.Drawing.Point(35, 64)
        Me.LabelKunde.Name = "LabelKunde"
        Me.LabelKunde.Size = New System.Drawing.Size(76, 13)
        Me.LabelKunde.TabIndex = 5
        Me.LabelKunde.Text = "Customer:"
        Me.LabelKunde.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelKunde.Visible = False
        '
        'LabelPassword
        '
        Me.LabelPassword.Location = New System.Drawing.Point(26, 90)
        Me.LabelPassword.Name = "LabelPassword"
        Me.LabelPassword.Size = New System.Drawing.Size(85, 13)
        Me.LabelPassword.TabIndex = 6
        Me.LabelPassword.Text = "Password:"
        Me.LabelPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelPassword.Visible = False
        '
        'LabelAktivierungstext
        '
        Me.LabelAktivierungstext.AutoSize = True
        Me.LabelAktivierungstext.Location = New System.Drawing.Point(12, 9)
        Me.LabelAktivierungstext.Name = "LabelAktivierungstext"
        Me.LabelAktivierungstext.Size = New System.Drawing.Size(39, 13)
        Me.LabelAktivierungstext.TabIndex = 8
        Me.LabelAktivierungstext.Text = "Label1"
        '
        'LabelKeyInformation
        '
        Me.LabelKeyInformation.Location = New System.Drawing.Point(12, 26)
        Me.LabelKeyInformation.Name = "LabelKeyInformation"
        Me.LabelKeyInformation.Size = New System.Drawing.Size(250, 100)
        Me.LabelKeyInformation.TabIndex = 10
        '
        'ButtonManuellAktivieren
        '
        Me.ButtonManuellAktivieren.Location = New System.Drawing.Point(8, 72)
        Me.ButtonManuellAktivieren.Name = "ButtonManuellAktivieren"
        Me.ButtonManuellAktivieren.Size = New System.Drawing.Size(236, 23)
        Me.ButtonManuellAktivieren.TabIndex = 11
        Me.ButtonManuellAktivieren.Text = "Activate"
        Me.ButtonManuellAktivieren.UseVisualStyleBackColor = True
        '
        'ButtonLizenzlöschen
        '
        Me.ButtonLizenzlöschen.Location = New System.Drawing.Point(8, 145)
        Me.ButtonLizenzlöschen.Name = "ButtonLizenzlöschen"
        Me.ButtonLizenzlöschen.Size = New System.Drawing.Size(236, 23)
        Me.ButtonLizenzlöschen.TabIndex = 12
        Me.ButtonLizenzlöschen.Text = "Delete Licence"
        Me.ButtonLizenzlöschen.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.br_down
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(200, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'ButtonLicenseReq
        '
        Me.ButtonLicenseReq.Location = New System.Drawing.Point(8, 32)
        Me.ButtonLicenseReq.Name = "ButtonLicenseReq"
        Me.ButtonLicenseReq.Size = New System.Drawing.Size(236, 23)
        Me.ButtonLicenseReq.TabIndex = 15
        Me.ButtonLicenseReq.Text = "Request Licence-Key"
        Me.ButtonLicenseReq.UseVisualStyleBackColor = True
        '
        'FormActivation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(255, 213)
        Me.Controls.Add(Me.ButtonLicenseReq)
        Me.Controls.Add(Me.ButtonLizenzlöschen)
        Me.Controls.Add(Me.ButtonManuellAktivieren)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LabelAktivierungstext)
        Me.Controls.Add(Me.LabelPassword)
        Me.Controls.Add(Me.LabelKunde)
        Me.Controls.Add(Me.TextBoxPassword)
        Me.Controls.Add(Me.TextBoxKunde)
        Me.Controls.Add(Me.ButtonAktivieren)
        Me.Controls.Add(Me.LabelKeyInformation)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormActivation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Activation"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonAktivieren As System.Windows.Forms.Button
    Friend WithEvents TextBoxKunde As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPassword As System.Windows.Forms.TextBox
    Friend WithEvents LabelKunde As System.Windows.Forms.Label
    Friend WithEvents LabelPassword As System.Windows.Forms.Label
    Friend WithEvents LabelAktivierungstext As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelKeyInformation As System.Windows.Forms.Label
    Friend WithEvents ButtonManuellAktivieren As System.Windows.Forms.Button
    Friend WithEvents ButtonLizenzlöschen As System.Windows.Forms.Button
    Friend WithEvents ButtonLicenseReq As System.Windows.Forms.Button

End Class
