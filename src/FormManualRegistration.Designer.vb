<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormManualRegistration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormManualRegistration))
        Me.txtPersonalAuthenification = New System.Windows.Forms.TextBox()
        Me.txtLicenceKey = New System.Windows.Forms.TextBox()
        Me.lblAuthKey = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblCompanyLicense = New System.Windows.Forms.Label()
        Me.txtCompanyLicense = New System.Windows.Forms.TextBox()
        Me.chkCompany = New System.Windows.Forms.CheckBox()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.txtKunde = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtPersonalAuthenification
        '
        Me.txtPersonalAuthenification.Location = New System.Drawing.Point(19, 68)
        Me.txtPersonalAuthenification.Name = "txtPersonalAuthenification"
        Me.txtPersonalAuthenification.ReadOnly = True
        Me.txtPersonalAuthenification.Size = New System.Drawing.Size(337, 20)
        Me.txtPersonalAuthenification.TabIndex = 0
        '
        'txtLicenceKey
        '
        Me.txtLicenceKey.Location = New System.Drawing.Point(19, 113)
        Me.txtLicenceKey.Name = "txtLicenceKey"
        Me.txtLicenceKey.Size = New System.Drawing.Size(335, 20)
        Me.txtLicenceKey.TabIndex = 1
        '
        'lblAuthKey
        '
        Me.lblAuthKey.AutoSize = True
        Me.lblAuthKey.Location = New System.Drawing.Point(17, 51)
        Me.lblAuthKey.Name = "lblAuthKey"
        Me.lblAuthKey.Size = New System.Drawing.Size(135, 13)
        Me.lblAuthKey.TabIndex = 2
        Me.lblAuthKey.Text = "Authentification Key (PCID)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "License Key (LK)"
        '
        'LblCompanyLicense
        '
        Me.LblCompanyLicense.AutoSize = True
        Me.LblCompanyLicense.Location = New System.Drawing.Point(17, 142)
        Me.LblCompanyLicense.Name = "LblCompanyLicense"
        Me.LblCompanyLicense.Size = New System.Drawing.Size(115, 13)
        Me.LblCompanyLicense.TabIndex = 5
        Me.LblCompanyLicense.Text = "Company License Text"
        '
        'txtCompanyLicense
        '
        Me.txtCompanyLicense.Location = New System.Drawing.Point(19, 159)
        Me.txtCompanyLicense.Name = "txtCompanyLicense"
        Me.txtCompanyLicense.Size = New System.Drawing.Size(335, 20)
        Me.txtCompanyLicense.TabIndex = 4
        '
        'chkCompany
        '
        Me.chkCompany.AutoSize = True
        Me.chkCompany.Location = New System.Drawing.Point(19, 189)
        Me.chkCompany.Name = "chkCompany"
        Me.chkCompany.Size = New System.Drawing.Size(110, 17)
        Me.chkCompany.TabIndex = 6
        Me.chkCompany.Text = "Company License"
        Me.chkCompany.UseVisualStyleBackColor = True
        '
        'btnCheck
        '
        Me.btnCheck.Location = New System.Drawing.Point(256, 191)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(97, 20)
        Me.btnCheck.TabIndex = 7
        Me.btnCheck.Text = "Check"
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'lblUser
        '
        Me.lblUser.AutoSize = True
        Me.lblUser.Location = New System.Drawing.Point(17, 7)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(82, 13)
        Me.lblUser.TabIndex = 9
        Me.lblUser.Text = "Customer Name"
        '
        'txtKunde
        '
        Me.txtKunde.Location = New System.Drawing.Point(19, 24)
        Me.txtKunde.Name = "txtKunde"
        Me.txtKunde.Size = New System.Drawing.Size(113, 20)
        Me.txtKunde.TabIndex = 8
        '
        'FormManualRegistration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(387, 230)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.txtKunde)
        Me.Controls.Add(Me.btnCheck)
        Me.Controls.Add(Me.chkCompany)
        Me.Controls.Add(Me.LblCompanyLicense)
        Me.Controls.Add(Me.txtCompanyLicense)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblAuthKey)
        Me.Controls.Add(Me.txtLicenceKey)
        Me.Controls.Add(Me.txtPersonalAuthenification)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormManualRegistration"
        Me.Text = "Manual Registration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtPersonalAuthenification As TextBox
    Friend WithEvents txtLicenceKey As TextBox
    Friend WithEvents lblAuthKey As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents LblCompanyLicense As Label
    Friend WithEvents txtCompanyLicense As TextBox
    Friend WithEvents chkCompany As CheckBox
    Friend WithEvents btnCheck As Button
    Friend WithEvents lblUser As Label
    Friend WithEvents txtKunde As TextBox
End Class
