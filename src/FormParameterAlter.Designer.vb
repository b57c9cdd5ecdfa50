<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormParameterAlter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormParameterAlter))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelParameterField = New System.Windows.Forms.Label()
        Me.LabelProgram = New System.Windows.Forms.Label()
        Me.LabelDynPro = New System.Windows.Forms.Label()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.LabelComment = New System.Windows.Forms.Label()
        Me.LabelParameterName = New System.Windows.Forms.Label()
        Me.LabelTextInfo = New System.Windows.Forms.Label()
        Me.LabelValue = New System.Windows.Forms.Label()
        Me.BackgroundWorkerCheckSAP = New System.ComponentModel.BackgroundWorker()
        Me.RichTextBoxParameterName = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxParameterField = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxDynPro = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxProgram = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxComment = New System.Windows.Forms.RichTextBox()
        Me.ComboBoxParameterType = New System.Windows.Forms.ComboBox()
        Me.TextBoxValue = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(279, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 33
        '
        'LabelParameterField
        '
        Me.LabelParameterField.AutoSize = True
        Me.LabelParameterField.Location = New System.Drawing.Point(35, 100)
        Me.LabelParameterField.Name = "LabelParameterField"
        Me.LabelParameterField.Size = New System.Drawing.Size(70, 13)
        Me.LabelParameterField.TabIndex = 30
        Me.LabelParameterField.Text = "Parameter Id:"
        '
        'LabelProgram
        '
        Me.LabelProgram.AutoSize = True
        Me.LabelProgram.Location = New System.Drawing.Point(56, 174)
        Me.LabelProgram.Name = "LabelProgram"
        Me.LabelProgram.Size = New System.Drawing.Size(49, 13)
        Me.LabelProgram.TabIndex = 26
        Me.LabelProgram.Text = "Program:"
        '
        'LabelDynPro
        '
        Me.LabelDynPro.AutoSize = True
        Me.LabelDynPro.Location = New System.Drawing.Point(60, 142)
        Me.LabelDynPro.Name = "LabelDynPro"
        Me.LabelDynPro.Size = New System.Drawing.Size(45, 13)
        Me.LabelDynPro.TabIndex = 25
        Me.LabelDynPro.Text = "DynPro:"
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(652, 291)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 24
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(19, 291)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 23
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LabelComment
        '
        Me.LabelComment.AutoSize = True
        Me.LabelComment.Location = New System.Drawing.Point(51, 247)
        Me.LabelComment.Name = "LabelComment"
        Me.LabelComment.Size = New System.Drawing.Size(54, 13)
        Me.LabelComment.TabIndex = 20
        Me.LabelComment.Text = "Comment:"
        '
        'LabelParameterName
        '
        Me.LabelParameterName.AutoSize = True
        Me.LabelParameterName.Location = New System.Drawing.Point(16, 54)
        Me.LabelParameterName.Name = "LabelParameterName"
        Me.LabelParameterName.Size = New System.Drawing.Size(89, 13)
        Me.LabelParameterName.TabIndex = 19
        Me.LabelParameterName.Text = "Parameter Name:"
        '
        'LabelTextInfo
        '
        Me.LabelTextInfo.AutoSize = True
        Me.LabelTextInfo.Location = New System.Drawing.Point(16, 18)
        Me.LabelTextInfo.Name = "LabelTextInfo"
        Me.LabelTextInfo.Size = New System.Drawing.Size(359, 13)
        Me.LabelTextInfo.TabIndex = 34
        Me.LabelTextInfo.Text = "Take the Infos by Clicking at the SAP Window Field or give them manually."
        '
        'LabelValue
        '
        Me.LabelValue.AutoSize = True
        Me.LabelValue.Location = New System.Drawing.Point(33, 214)
        Me.LabelValue.Name = "LabelValue"
        Me.LabelValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelValue.Size = New System.Drawing.Size(74, 13)
        Me.LabelValue.TabIndex = 36
        Me.LabelValue.Text = "Default Value:"
        Me.LabelValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RichTextBoxParameterName
        '
        Me.RichTextBoxParameterName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxParameterName.Location = New System.Drawing.Point(111, 51)
        Me.RichTextBoxParameterName.Multiline = False
        Me.RichTextBoxParameterName.Name = "RichTextBoxParameterName"
        Me.RichTextBoxParameterName.Size = New System.Drawing.Size(616, 20)
        Me.RichTextBoxParameterName.TabIndex = 37
        Me.RichTextBoxParameterName.Text = ""
        '
        'RichTextBoxParameterField
        '
        Me.RichTextBoxParameterField.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxParameterField.Location = New System.Drawing.Point(111, 85)
        Me.RichTextBoxParameterField.Name = "RichTextBoxParameterField"
        Me.RichTextBoxParameterField.Size = New System.Drawing.Size(616, 45)
        Me.RichTextBoxParameterField.TabIndex = 38
        Me.RichTextBoxParameterField.Text = ""
        '
        'RichTextBoxDynPro
        '
        Me.RichTextBoxDynPro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxDynPro.Location = New System.Drawing.Point(111, 139)
        Me.RichTextBoxDynPro.Multiline = False
        Me.RichTextBoxDynPro.Name = "RichTextBoxDynPro"
        Me.RichTextBoxDynPro.Size = New System.Drawing.Size(616, 20)
        Me.RichTextBoxDynPro.TabIndex = 39
        Me.RichTextBoxDynPro.Text = ""
        '
        'RichTextBoxProgram
        '
        Me.RichTextBoxProgram.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxProgram.Location = New System.Drawing.Point(111, 171)
        Me.RichTextBoxProgram.Multiline = False
        Me.RichTextBoxProgram.Name = "RichTextBoxProgram"
        Me.RichTextBoxProgram.Size = New System.Drawing.Size(616, 20)
        Me.RichTextBoxProgram.TabIndex = 40
        Me.RichTextBoxProgram.Text = ""
        '
        'RichTextBoxComment
        '
        Me.RichTextBoxComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxComment.Location = New System.Drawing.Point(111, 244)
        Me.RichTextBoxComment.Name = "RichTextBoxComment"
        Me.RichTextBoxComment.Size = New System.Drawing.Size(616, 41)
        Me.RichTextBoxComment.TabIndex = 42
        Me.RichTextBoxComment.Text = ""
        '
        'ComboBoxParameterType
        '
        Me.ComboBoxParameterType.FormattingEnabled = True
        Me.ComboBoxParameterType.Location = New System.Drawing.Point(563, 18)
        Me.ComboBoxParameterType.Name = "ComboBoxParameterType"
        Me.ComboBoxParameterType.Size = New System.Drawing.Size(154, 21)
        Me.ComboBoxParameterType.TabIndex = 43
        '
        'TextBoxValue
        '
        Me.TextBoxValue.Location = New System.Drawing.Point(111, 210)
        Me.TextBoxValue.Name = "TextBoxValue"
        Me.TextBoxValue.Size = New System.Drawing.Size(616, 20)
        Me.TextBoxValue.TabIndex = 44
        '
        'FormParameterAlter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(743, 340)
        Me.Controls.Add(Me.TextBoxValue)
        Me.Controls.Add(Me.ComboBoxParameterType)
        Me.Controls.Add(Me.RichTextBoxComment)
        Me.Controls.Add(Me.RichTextBoxProgram)
        Me.Controls.Add(Me.RichTextBoxDynPro)
        Me.Controls.Add(Me.RichTextBoxParameterField)
        Me.Controls.Add(Me.RichTextBoxParameterName)
        Me.Controls.Add(Me.LabelValue)
        Me.Controls.Add(Me.LabelTextInfo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelParameterField)
        Me.Controls.Add(Me.LabelProgram)
        Me.Controls.Add(Me.LabelDynPro)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.LabelComment)
        Me.Controls.Add(Me.LabelParameterName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormParameterAlter"
        Me.Text = "Edit Parameter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents LabelParameterField As Label
    Friend WithEvents LabelProgram As Label
    Friend WithEvents LabelDynPro As Label
    Friend WithEvents ButtonSave As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents LabelComment As Label
    Friend WithEvents LabelParameterName As Label
    Friend WithEvents LabelTextInfo As Label
    Friend WithEvents LabelValue As Label
    Friend WithEvents BackgroundWorkerCheckSAP As System.ComponentModel.BackgroundWorker
    Friend WithEvents RichTextBoxParameterName As RichTextBox
    Friend WithEvents RichTextBoxParameterField As RichTextBox
    Friend WithEvents RichTextBoxDynPro As RichTextBox
    Friend WithEvents RichTextBoxProgram As RichTextBox
    Friend WithEvents RichTextBoxComment As RichTextBox
    Friend WithEvents ComboBoxParameterType As ComboBox
    Friend WithEvents TextBoxValue As TextBox
End Class
