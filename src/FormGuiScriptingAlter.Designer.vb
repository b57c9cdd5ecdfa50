<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormGuiScriptingAlter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormGuiScriptingAlter))
        Me.LabelGuiScriptingName = New System.Windows.Forms.Label()
        Me.RichTextBoxGuiScriptingName = New System.Windows.Forms.RichTextBox()
        Me.LabelTimeOut = New System.Windows.Forms.Label()
        Me.RichTextBoxTimeOut = New System.Windows.Forms.RichTextBox()
        Me.CheckBoxAutoLogin = New System.Windows.Forms.CheckBox()
        Me.LabelSystemString = New System.Windows.Forms.Label()
        Me.RichTextBoxSystemString = New System.Windows.Forms.RichTextBox()
        Me.LabelLoginName = New System.Windows.Forms.Label()
        Me.RichTextBoxLoginName = New System.Windows.Forms.RichTextBox()
        Me.LabelLoginPassword = New System.Windows.Forms.Label()
        Me.TextBoxLoginPassword = New System.Windows.Forms.TextBox()
        Me.LabelComment = New System.Windows.Forms.Label()
        Me.RichTextBoxComment = New System.Windows.Forms.RichTextBox()
        Me.ButtonAddScript = New System.Windows.Forms.Button()
        Me.ButtonDeleteScript = New System.Windows.Forms.Button()
        Me.TabControlScripts = New System.Windows.Forms.TabControl()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelGuiScriptingName
        '
        Me.LabelGuiScriptingName.AutoSize = True
        Me.LabelGuiScriptingName.Location = New System.Drawing.Point(12, 15)
        Me.LabelGuiScriptingName.Name = "LabelGuiScriptingName"
        Me.LabelGuiScriptingName.Size = New System.Drawing.Size(38, 13)
        Me.LabelGuiScriptingName.TabIndex = 0
        Me.LabelGuiScriptingName.Text = "Name:"
        '
        'RichTextBoxGuiScriptingName
        '
        Me.RichTextBoxGuiScriptingName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxGuiScriptingName.Location = New System.Drawing.Point(111, 12)
        Me.RichTextBoxGuiScriptingName.Multiline = False
        Me.RichTextBoxGuiScriptingName.Name = "RichTextBoxGuiScriptingName"
        Me.RichTextBoxGuiScriptingName.Size = New System.Drawing.Size(661, 20)
        Me.RichTextBoxGuiScriptingName.TabIndex = 1
        Me.RichTextBoxGuiScriptingName.Text = ""
        '
        'LabelTimeOut
        '
        Me.LabelTimeOut.AutoSize = True
        Me.LabelTimeOut.Location = New System.Drawing.Point(12, 41)
        Me.LabelTimeOut.Name = "LabelTimeOut"
        Me.LabelTimeOut.Size = New System.Drawing.Size(72, 13)
        Me.LabelTimeOut.TabIndex = 2
        Me.LabelTimeOut.Text = "Time-out (s):"
        '
        'RichTextBoxTimeOut
        '
        Me.RichTextBoxTimeOut.Location = New System.Drawing.Point(111, 38)
        Me.RichTextBoxTimeOut.Multiline = False
        Me.RichTextBoxTimeOut.Name = "RichTextBoxTimeOut"
        Me.RichTextBoxTimeOut.Size = New System.Drawing.Size(60, 20)
        Me.RichTextBoxTimeOut.TabIndex = 3
        '
        'CheckBoxAutoLogin
        '
        Me.CheckBoxAutoLogin.AutoSize = True
        Me.CheckBoxAutoLogin.Location = New System.Drawing.Point(200, 39)
        Me.CheckBoxAutoLogin.Name = "CheckBoxAutoLogin"
        Me.CheckBoxAutoLogin.Size = New System.Drawing.Size(74, 17)
        Me.CheckBoxAutoLogin.TabIndex = 4
        Me.CheckBoxAutoLogin.Text = "Auto Login"
        Me.CheckBoxAutoLogin.UseVisualStyleBackColor = True
        '
        'LabelSystemString
        '
        Me.LabelSystemString.AutoSize = True
        Me.LabelSystemString.Location = New System.Drawing.Point(12, 67)
        Me.LabelSystemString.Name = "LabelSystemString"
        Me.LabelSystemString.Size = New System.Drawing.Size(90, 13)
        Me.LabelSystemString.TabIndex = 5
        Me.LabelSystemString.Text = "SAP Logon entry:"
        '
        'RichTextBoxSystemString
        '
        Me.RichTextBoxSystemString.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxSystemString.Location = New System.Drawing.Point(111, 64)
        Me.RichTextBoxSystemString.Multiline = False
        Me.RichTextBoxSystemString.Name = "RichTextBoxSystemString"
        Me.RichTextBoxSystemString.Size = New System.Drawing.Size(661, 20)
        Me.RichTextBoxSystemString.TabIndex = 6
        Me.RichTextBoxSystemString.Text = ""
        '
        'LabelLoginName
        '
        Me.LabelLoginName.AutoSize = True
        Me.LabelLoginName.Location = New System.Drawing.Point(12, 93)
        Me.LabelLoginName.Name = "LabelLoginName"
        Me.LabelLoginName.Size = New System.Drawing.Size(65, 13)
        Me.LabelLoginName.TabIndex = 7
        Me.LabelLoginName.Text = "Login name:"
        '
        'RichTextBoxLoginName
        '
        Me.RichTextBoxLoginName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxLoginName.Location = New System.Drawing.Point(111, 90)
        Me.RichTextBoxLoginName.Multiline = False
        Me.RichTextBoxLoginName.Name = "RichTextBoxLoginName"
        Me.RichTextBoxLoginName.Size = New System.Drawing.Size(661, 20)
        Me.RichTextBoxLoginName.TabIndex = 8
        Me.RichTextBoxLoginName.Text = ""
        '
        'LabelLoginPassword
        '
        Me.LabelLoginPassword.AutoSize = True
        Me.LabelLoginPassword.Location = New System.Drawing.Point(12, 119)
        Me.LabelLoginPassword.Name = "LabelLoginPassword"
        Me.LabelLoginPassword.Size = New System.Drawing.Size(56, 13)
        Me.LabelLoginPassword.TabIndex = 9
        Me.LabelLoginPassword.Text = "Password:"
        '
        'TextBoxLoginPassword
        '
        Me.TextBoxLoginPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxLoginPassword.Location = New System.Drawing.Point(111, 116)
        Me.TextBoxLoginPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxLoginPassword.Name = "TextBoxLoginPassword"
        Me.TextBoxLoginPassword.Size = New System.Drawing.Size(661, 20)
        Me.TextBoxLoginPassword.TabIndex = 10
        '
        'LabelComment
        '
        Me.LabelComment.AutoSize = True
        Me.LabelComment.Location = New System.Drawing.Point(12, 145)
        Me.LabelComment.Name = "LabelComment"
        Me.LabelComment.Size = New System.Drawing.Size(54, 13)
        Me.LabelComment.TabIndex = 11
        Me.LabelComment.Text = "Comment:"
        '
        'RichTextBoxComment
        '
        Me.RichTextBoxComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxComment.Location = New System.Drawing.Point(111, 142)
        Me.RichTextBoxComment.Multiline = False
        Me.RichTextBoxComment.Name = "RichTextBoxComment"
        Me.RichTextBoxComment.Size = New System.Drawing.Size(661, 20)
        Me.RichTextBoxComment.TabIndex = 12
        Me.RichTextBoxComment.Text = ""
        '
        'ButtonAddScript
        '
        Me.ButtonAddScript.Location = New System.Drawing.Point(12, 168)
        Me.ButtonAddScript.Name = "ButtonAddScript"
        Me.ButtonAddScript.Size = New System.Drawing.Size(100, 23)
        Me.ButtonAddScript.TabIndex = 13
        Me.ButtonAddScript.Text = "Add Script"
        Me.ButtonAddScript.UseVisualStyleBackColor = True
        '
        'ButtonDeleteScript
        '
        Me.ButtonDeleteScript.Location = New System.Drawing.Point(118, 168)
        Me.ButtonDeleteScript.Name = "ButtonDeleteScript"
        Me.ButtonDeleteScript.Size = New System.Drawing.Size(100, 23)
        Me.ButtonDeleteScript.TabIndex = 14
        Me.ButtonDeleteScript.Text = "Delete Script"
        Me.ButtonDeleteScript.UseVisualStyleBackColor = True
        '
        'TabControlScripts
        '
        Me.TabControlScripts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlScripts.Location = New System.Drawing.Point(12, 197)
        Me.TabControlScripts.SelectedIndex = 0
        Me.TabControlScripts.Name = "TabControlScripts"
        Me.TabControlScripts.Size = New System.Drawing.Size(760, 332)
        Me.TabControlScripts.TabIndex = 15
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(12, 535)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 16
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(697, 535)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 17
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'FormGuiScriptingAlter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 570)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.TabControlScripts)
        Me.Controls.Add(Me.ButtonDeleteScript)
        Me.Controls.Add(Me.ButtonAddScript)
        Me.Controls.Add(Me.RichTextBoxComment)
        Me.Controls.Add(Me.LabelComment)
        Me.Controls.Add(Me.TextBoxLoginPassword)
        Me.Controls.Add(Me.LabelLoginPassword)
        Me.Controls.Add(Me.RichTextBoxLoginName)
        Me.Controls.Add(Me.LabelLoginName)
        Me.Controls.Add(Me.RichTextBoxSystemString)
        Me.Controls.Add(Me.LabelSystemString)
        Me.Controls.Add(Me.CheckBoxAutoLogin)
        Me.Controls.Add(Me.RichTextBoxTimeOut)
        Me.Controls.Add(Me.LabelTimeOut)
        Me.Controls.Add(Me.RichTextBoxGuiScriptingName)
        Me.Controls.Add(Me.LabelGuiScriptingName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormGuiScriptingAlter"
        Me.Text = "scanTX   GUI Scripting"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelGuiScriptingName As Label
    Friend WithEvents RichTextBoxGuiScriptingName As RichTextBox
    Friend WithEvents LabelTimeOut As Label
    Friend WithEvents RichTextBoxTimeOut As RichTextBox
    Friend WithEvents CheckBoxAutoLogin As CheckBox
    Friend WithEvents LabelSystemString As Label
    Friend WithEvents RichTextBoxSystemString As RichTextBox
    Friend WithEvents LabelLoginName As Label
    Friend WithEvents RichTextBoxLoginName As RichTextBox
    Friend WithEvents LabelLoginPassword As Label
    Friend WithEvents TextBoxLoginPassword As TextBox
    Friend WithEvents LabelComment As Label
    Friend WithEvents RichTextBoxComment As RichTextBox
    Friend WithEvents ButtonAddScript As Button
    Friend WithEvents ButtonDeleteScript As Button
    Friend WithEvents TabControlScripts As TabControl
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonSave As Button
End Class
