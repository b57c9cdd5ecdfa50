<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormSapConfigAlter
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSapConfigAlter))
        Me.LabelPasswordNote = New System.Windows.Forms.Label()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonSAPLogin = New System.Windows.Forms.Button()
        Me.LabelLanguage = New System.Windows.Forms.Label()
        Me.LabelApplicationNumber = New System.Windows.Forms.Label()
        Me.LabelSystemNumber = New System.Windows.Forms.Label()
        Me.LabelClient = New System.Windows.Forms.Label()
        Me.LabelPassword = New System.Windows.Forms.Label()
        Me.LabelUser = New System.Windows.Forms.Label()
        Me.LabelComment = New System.Windows.Forms.Label()
        Me.ButtonTestConnection = New System.Windows.Forms.Button()
        Me.RichTextBoxUser = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxClient = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxSystemNumber = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxApplicationServer = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxLanguage = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxComment = New System.Windows.Forms.RichTextBox()
        Me.TextBoxPassword = New System.Windows.Forms.TextBox()
        Me.LabelConfigName = New System.Windows.Forms.Label()
        Me.RichTextBoxConfigName = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'LabelPasswordNote
        '
        Me.LabelPasswordNote.AutoSize = True
        Me.LabelPasswordNote.Location = New System.Drawing.Point(9, 227)
        Me.LabelPasswordNote.Name = "LabelPasswordNote"
        Me.LabelPasswordNote.Size = New System.Drawing.Size(203, 13)
        Me.LabelPasswordNote.TabIndex = 31
        Me.LabelPasswordNote.Text = "The password has to be filled in manually."
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(235, 287)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 30
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(12, 287)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 29
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonSAPLogin
        '
        Me.ButtonSAPLogin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSAPLogin.Location = New System.Drawing.Point(12, 6)
        Me.ButtonSAPLogin.Name = "ButtonSAPLogin"
        Me.ButtonSAPLogin.Size = New System.Drawing.Size(299, 23)
        Me.ButtonSAPLogin.TabIndex = 28
        Me.ButtonSAPLogin.Text = "Select from SAP Logon"
        Me.ButtonSAPLogin.UseVisualStyleBackColor = True
        '
        'LabelLanguage
        '
        Me.LabelLanguage.AutoSize = True
        Me.LabelLanguage.Location = New System.Drawing.Point(12, 194)
        Me.LabelLanguage.Name = "LabelLanguage"
        Me.LabelLanguage.Size = New System.Drawing.Size(58, 13)
        Me.LabelLanguage.TabIndex = 26
        Me.LabelLanguage.Text = "Language:"
        '
        'LabelApplicationNumber
        '
        Me.LabelApplicationNumber.AutoSize = True
        Me.LabelApplicationNumber.Location = New System.Drawing.Point(12, 168)
        Me.LabelApplicationNumber.Name = "LabelApplicationNumber"
        Me.LabelApplicationNumber.Size = New System.Drawing.Size(93, 13)
        Me.LabelApplicationNumber.TabIndex = 24
        Me.LabelApplicationNumber.Text = "ApplicationServer:"
        '
        'LabelSystemNumber
        '
        Me.LabelSystemNumber.AutoSize = True
        Me.LabelSystemNumber.Location = New System.Drawing.Point(12, 142)
        Me.LabelSystemNumber.Name = "LabelSystemNumber"
        Me.LabelSystemNumber.Size = New System.Drawing.Size(81, 13)
        Me.LabelSystemNumber.TabIndex = 22
        Me.LabelSystemNumber.Text = "SystemNumber:"
        '
        'LabelClient
        '
        Me.LabelClient.AutoSize = True
        Me.LabelClient.Location = New System.Drawing.Point(12, 116)
        Me.LabelClient.Name = "LabelClient"
        Me.LabelClient.Size = New System.Drawing.Size(36, 13)
        Me.LabelClient.TabIndex = 20
        Me.LabelClient.Text = "Client:"
        '
        'LabelPassword
        '
        Me.LabelPassword.AutoSize = True
        Me.LabelPassword.Location = New System.Drawing.Point(12, 90)
        Me.LabelPassword.Name = "LabelPassword"
        Me.LabelPassword.Size = New System.Drawing.Size(56, 13)
        Me.LabelPassword.TabIndex = 18
        Me.LabelPassword.Text = "Password:"
        '
        'LabelUser
        '
        Me.LabelUser.AutoSize = True
        Me.LabelUser.Location = New System.Drawing.Point(12, 64)
        Me.LabelUser.Name = "LabelUser"
        Me.LabelUser.Size = New System.Drawing.Size(32, 13)
        Me.LabelUser.TabIndex = 16
        Me.LabelUser.Text = "User:"
        '
        'LabelComment
        '
        Me.LabelComment.AutoSize = True
        Me.LabelComment.Location = New System.Drawing.Point(12, 255)
        Me.LabelComment.Name = "LabelComment"
        Me.LabelComment.Size = New System.Drawing.Size(54, 13)
        Me.LabelComment.TabIndex = 32
        Me.LabelComment.Text = "Comment:"
        '
        'ButtonTestConnection
        '
        Me.ButtonTestConnection.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ButtonTestConnection.Location = New System.Drawing.Point(111, 287)
        Me.ButtonTestConnection.Name = "ButtonTestConnection"
        Me.ButtonTestConnection.Size = New System.Drawing.Size(108, 23)
        Me.ButtonTestConnection.TabIndex = 34
        Me.ButtonTestConnection.Text = "Test Connection"
        Me.ButtonTestConnection.UseVisualStyleBackColor = True
        '
        'RichTextBoxUser
        '
        Me.RichTextBoxUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxUser.Location = New System.Drawing.Point(111, 60)
        Me.RichTextBoxUser.Multiline = False
        Me.RichTextBoxUser.Name = "RichTextBoxUser"
        Me.RichTextBoxUser.Size = New System.Drawing.Size(199, 20)
        Me.RichTextBoxUser.TabIndex = 35
        Me.RichTextBoxUser.Text = ""
        '
        'RichTextBoxClient
        '
        Me.RichTextBoxClient.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxClient.Location = New System.Drawing.Point(111, 113)
        Me.RichTextBoxClient.Multiline = False
        Me.RichTextBoxClient.Name = "RichTextBoxClient"
        Me.RichTextBoxClient.Size = New System.Drawing.Size(199, 20)
        Me.RichTextBoxClient.TabIndex = 37
        Me.RichTextBoxClient.Text = ""
        '
        'RichTextBoxSystemNumber
        '
        Me.RichTextBoxSystemNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxSystemNumber.Location = New System.Drawing.Point(111, 139)
        Me.RichTextBoxSystemNumber.Multiline = False
        Me.RichTextBoxSystemNumber.Name = "RichTextBoxSystemNumber"
        Me.RichTextBoxSystemNumber.Size = New System.Drawing.Size(199, 20)
        Me.RichTextBoxSystemNumber.TabIndex = 38
        Me.RichTextBoxSystemNumber.Text = ""
        '
        'RichTextBoxApplicationServer
        '
        Me.RichTextBoxApplicationServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxApplicationServer.Location = New System.Drawing.Point(111, 165)
        Me.RichTextBoxApplicationServer.Multiline = False
        Me.RichTextBoxApplicationServer.Name = "RichTextBoxApplicationServer"
        Me.RichTextBoxApplicationServer.Size = New System.Drawing.Size(199, 20)
        Me.RichTextBoxApplicationServer.TabIndex = 39
        Me.RichTextBoxApplicationServer.Text = ""
        '
        'RichTextBoxLanguage
        '
        Me.RichTextBoxLanguage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxLanguage.Location = New System.Drawing.Point(111, 194)
        Me.RichTextBoxLanguage.Multiline = False
        Me.RichTextBoxLanguage.Name = "RichTextBoxLanguage"
        Me.RichTextBoxLanguage.Size = New System.Drawing.Size(199, 20)
        Me.RichTextBoxLanguage.TabIndex = 40
        Me.RichTextBoxLanguage.Text = ""
        '
        'RichTextBoxComment
        '
        Me.RichTextBoxComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxComment.Location = New System.Drawing.Point(72, 252)
        Me.RichTextBoxComment.Multiline = False
        Me.RichTextBoxComment.Name = "RichTextBoxComment"
        Me.RichTextBoxComment.ReadOnly = True
        Me.RichTextBoxComment.Size = New System.Drawing.Size(238, 20)
        Me.RichTextBoxComment.TabIndex = 41
        Me.RichTextBoxComment.Text = ""
        '
        'TextBoxPassword
        '
        Me.TextBoxPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPassword.Location = New System.Drawing.Point(111, 87)
        Me.TextBoxPassword.Name = "TextBoxPassword"
        Me.TextBoxPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxPassword.Size = New System.Drawing.Size(199, 20)
        Me.TextBoxPassword.TabIndex = 42
        '
        'LabelConfigName
        '
        Me.LabelConfigName.AutoSize = True
        Me.LabelConfigName.Location = New System.Drawing.Point(12, 37)
        Me.LabelConfigName.Name = "LabelConfigName"
        Me.LabelConfigName.Size = New System.Drawing.Size(68, 13)
        Me.LabelConfigName.TabIndex = 43
        Me.LabelConfigName.Text = "ConfigName:"
        '
        'RichTextBoxConfigName
        '
        Me.RichTextBoxConfigName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxConfigName.Location = New System.Drawing.Point(111, 34)
        Me.RichTextBoxConfigName.Multiline = False
        Me.RichTextBoxConfigName.Name = "RichTextBoxConfigName"
        Me.RichTextBoxConfigName.Size = New System.Drawing.Size(199, 20)
        Me.RichTextBoxConfigName.TabIndex = 44
        Me.RichTextBoxConfigName.Text = ""
        '
        'FormSapConfigAlter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(323, 322)
        Me.Controls.Add(Me.RichTextBoxConfigName)
        Me.Controls.Add(Me.LabelConfigName)
        Me.Controls.Add(Me.TextBoxPassword)
        Me.Controls.Add(Me.RichTextBoxComment)
        Me.Controls.Add(Me.RichTextBoxLanguage)
        Me.Controls.Add(Me.RichTextBoxApplicationServer)
        Me.Controls.Add(Me.RichTextBoxSystemNumber)
        Me.Controls.Add(Me.RichTextBoxClient)
        Me.Controls.Add(Me.RichTextBoxUser)
        Me.Controls.Add(Me.ButtonTestConnection)
        Me.Controls.Add(Me.LabelComment)
        Me.Controls.Add(Me.LabelPasswordNote)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSAPLogin)
        Me.Controls.Add(Me.LabelLanguage)
        Me.Controls.Add(Me.LabelApplicationNumber)
        Me.Controls.Add(Me.LabelSystemNumber)
        Me.Controls.Add(Me.LabelClient)
        Me.Controls.Add(Me.LabelPassword)
        Me.Controls.Add(Me.LabelUser)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormSapConfigAlter"
        Me.Text = "scanTX   SAP config"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelPasswordNote As Label
    Friend WithEvents ButtonSave As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonSAPLogin As Button
    Friend WithEvents LabelLanguage As Label
    Friend WithEvents LabelApplicationNumber As Label
    Friend WithEvents LabelSystemNumber As Label
    Friend WithEvents LabelClient As Label
    Friend WithEvents LabelPassword As Label
    Friend WithEvents LabelUser As Label
    Friend WithEvents LabelComment As Label
    Friend WithEvents ButtonTestConnection As Button
    Friend WithEvents RichTextBoxUser As RichTextBox
    Friend WithEvents RichTextBoxClient As RichTextBox
    Friend WithEvents RichTextBoxSystemNumber As RichTextBox
    Friend WithEvents RichTextBoxApplicationServer As RichTextBox
    Friend WithEvents RichTextBoxLanguage As RichTextBox
    Friend WithEvents RichTextBoxComment As RichTextBox
    Friend WithEvents TextBoxPassword As TextBox
    Friend WithEvents LabelConfigName As Label
    Friend WithEvents RichTextBoxConfigName As RichTextBox
End Class
