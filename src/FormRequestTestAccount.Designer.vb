<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRequestTestAccount
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRequestTestAccount))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txComputername = New System.Windows.Forms.TextBox()
        Me.txCOID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txCompany = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txEMail = New System.Windows.Forms.TextBox()
        Me.btnEMAIL = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txTelefon = New System.Windows.Forms.TextBox()
        Me.chkContactUs = New System.Windows.Forms.CheckBox()
        Me.txStreet = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txOrt = New System.Windows.Forms.TextBox()
        Me.txPLZ = New System.Windows.Forms.TextBox()
        Me.txLand = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "PC name"
        Me.Label1.Visible = False
        '
        'txComputername
        '
        Me.txComputername.Location = New System.Drawing.Point(110, 6)
        Me.txComputername.Name = "txComputername"
        Me.txComputername.ReadOnly = True
        Me.txComputername.Size = New System.Drawing.Size(343, 20)
        Me.txComputername.TabIndex = 1
        Me.txComputername.Text = "PC"
        Me.txComputername.Visible = False
        '
        'txCOID
        '
        Me.txCOID.Location = New System.Drawing.Point(110, 32)
        Me.txCOID.Name = "txCOID"
        Me.txCOID.ReadOnly = True
        Me.txCOID.Size = New System.Drawing.Size(343, 20)
        Me.txCOID.TabIndex = 2
        Me.txCOID.Text = "1234567890"
        Me.txCOID.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Computer ID"
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Company"
        '
        'txCompany
        '
        Me.txCompany.Location = New System.Drawing.Point(110, 77)
        Me.txCompany.Name = "txCompany"
        Me.txCompany.Size = New System.Drawing.Size(343, 20)
        Me.txCompany.TabIndex = 3
        Me.txCompany.Text = "?"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 198)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Your Name"
        '
        'txName
        '
        Me.txName.Location = New System.Drawing.Point(110, 195)
        Me.txName.Name = "txName"
        Me.txName.Size = New System.Drawing.Size(343, 20)
        Me.txName.TabIndex = 8
        Me.txName.Text = "?"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 224)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Your E-Mail"
        '
        'txEMail
        '
        Me.txEMail.Location = New System.Drawing.Point(110, 221)
        Me.txEMail.Name = "txEMail"
        Me.txEMail.Size = New System.Drawing.Size(343, 20)
        Me.txEMail.TabIndex = 9
        Me.txEMail.Text = "?@?.?"
        '
        'btnEMAIL
        '
        Me.btnEMAIL.Location = New System.Drawing.Point(188, 314)
        Me.btnEMAIL.Name = "btnEMAIL"
        Me.btnEMAIL.Size = New System.Drawing.Size(265, 23)
        Me.btnEMAIL.TabIndex = 12
        Me.btnEMAIL.Text = "Send EMail to request a (Test) License Key  "
        Me.btnEMAIL.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 250)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Your Telephone"
        '
        'txTelefon
        '
        Me.txTelefon.Location = New System.Drawing.Point(110, 247)
        Me.txTelefon.Name = "txTelefon"
        Me.txTelefon.Size = New System.Drawing.Size(343, 20)
        Me.txTelefon.TabIndex = 10
        Me.txTelefon.Text = "+00 0000 000 000 "
        '
        'chkContactUs
        '
        Me.chkContactUs.AutoSize = True
        Me.chkContactUs.Location = New System.Drawing.Point(188, 343)
        Me.chkContactUs.Name = "chkContactUs"
        Me.chkContactUs.Size = New System.Drawing.Size(249, 21)
        Me.chkContactUs.TabIndex = 13
        Me.chkContactUs.Text = "Please contact me by Email and/ or Telphone"
        Me.chkContactUs.UseVisualStyleBackColor = True
        '
        'txStreet
        '
        Me.txStreet.Location = New System.Drawing.Point(110, 104)
        Me.txStreet.Name = "txStreet"
        Me.txStreet.Size = New System.Drawing.Size(343, 20)
        Me.txStreet.TabIndex = 4
        Me.txStreet.Text = "?"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 107)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Address Street"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(107, 311)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "or"
        Me.Label8.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(110, 273)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(245, 23)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Request a (Test) License Key online"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 132)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 13)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "Post Code / City"
        '
        'txOrt
        '
        Me.txOrt.Location = New System.Drawing.Point(208, 129)
        Me.txOrt.Name = "txOrt"
        Me.txOrt.Size = New System.Drawing.Size(245, 20)
        Me.txOrt.TabIndex = 6
        Me.txOrt.Text = "?"
        '
        'txPLZ
        '
        Me.txPLZ.Location = New System.Drawing.Point(110, 129)
        Me.txPLZ.Name = "txPLZ"
        Me.txPLZ.Size = New System.Drawing.Size(92, 20)
        Me.txPLZ.TabIndex = 5
        Me.txPLZ.Text = "?"
        '
        'txLand
        '
        Me.txLand.Location = New System.Drawing.Point(109, 155)
        Me.txLand.Name = "txLand"
        Me.txLand.Size = New System.Drawing.Size(164, 20)
        Me.txLand.TabIndex = 7
        Me.txLand.Text = "?"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(11, 158)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 13)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Country"
        '
        'FormRequestTestAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(477, 391)
        Me.Controls.Add(Me.txLand)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txPLZ)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txOrt)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txStreet)
        Me.Controls.Add(Me.chkContactUs)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txTelefon)
        Me.Controls.Add(Me.btnEMAIL)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txEMail)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txCompany)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txCOID)
        Me.Controls.Add(Me.txComputername)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormRequestTestAccount"
        Me.Text = "Request scanTX License Key"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents txComputername As TextBox
    Friend WithEvents txCOID As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txCompany As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txName As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txEMail As TextBox
    Friend WithEvents btnEMAIL As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents txTelefon As TextBox
    Friend WithEvents chkContactUs As CheckBox
    Friend WithEvents txStreet As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents txOrt As TextBox
    Friend WithEvents txPLZ As TextBox
    Friend WithEvents txLand As TextBox
    Friend WithEvents Label10 As Label
End Class
