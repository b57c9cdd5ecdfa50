<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSimpleExpression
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSimpleExpression))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxDigits = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLowercaseLetters = New System.Windows.Forms.CheckBox()
        Me.CheckBoxUpperCaseLetters = New System.Windows.Forms.CheckBox()
        Me.TextBoxMaximumLength = New System.Windows.Forms.TextBox()
        Me.LabelMaximumLength = New System.Windows.Forms.Label()
        Me.TextBoxMinimumLength = New System.Windows.Forms.TextBox()
        Me.LabelMinimumLength = New System.Windows.Forms.Label()
        Me.ButtonGenerate = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBoxDigits)
        Me.GroupBox1.Controls.Add(Me.CheckBoxLowercaseLetters)
        Me.GroupBox1.Controls.Add(Me.CheckBoxUpperCaseLetters)
        Me.GroupBox1.Controls.Add(Me.TextBoxMaximumLength)
        Me.GroupBox1.Controls.Add(Me.LabelMaximumLength)
        Me.GroupBox1.Controls.Add(Me.TextBoxMinimumLength)
        Me.GroupBox1.Controls.Add(Me.LabelMinimumLength)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 83)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Simple Regular Expression"
        '
        'CheckBoxDigits
        '
        Me.CheckBoxDigits.AutoSize = True
        Me.CheckBoxDigits.Checked = True
        Me.CheckBoxDigits.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDigits.Location = New System.Drawing.Point(6, 60)
        Me.CheckBoxDigits.Name = "CheckBoxDigits"
        Me.CheckBoxDigits.Size = New System.Drawing.Size(52, 17)
        Me.CheckBoxDigits.TabIndex = 9
        Me.CheckBoxDigits.Text = "Digits"
        Me.CheckBoxDigits.UseVisualStyleBackColor = True
        '
        'CheckBoxLowercaseLetters
        '
        Me.CheckBoxLowercaseLetters.AutoSize = True
        Me.CheckBoxLowercaseLetters.Location = New System.Drawing.Point(121, 39)
        Me.CheckBoxLowercaseLetters.Name = "CheckBoxLowercaseLetters"
        Me.CheckBoxLowercaseLetters.Size = New System.Drawing.Size(109, 17)
        Me.CheckBoxLowercaseLetters.TabIndex = 8
        Me.CheckBoxLowercaseLetters.Text = "Lowercase letters"
        Me.CheckBoxLowercaseLetters.UseVisualStyleBackColor = True
        '
        'CheckBoxUpperCaseLetters
        '
        Me.CheckBoxUpperCaseLetters.AutoSize = True
        Me.CheckBoxUpperCaseLetters.Location = New System.Drawing.Point(6, 39)
        Me.CheckBoxUpperCaseLetters.Name = "CheckBoxUpperCaseLetters"
        Me.CheckBoxUpperCaseLetters.Size = New System.Drawing.Size(109, 17)
        Me.CheckBoxUpperCaseLetters.TabIndex = 7
        Me.CheckBoxUpperCaseLetters.Text = "Uppercase letters"
        Me.CheckBoxUpperCaseLetters.UseVisualStyleBackColor = True
        '
        'TextBoxMaximumLength
        '
        Me.TextBoxMaximumLength.Location = New System.Drawing.Point(224, 13)
        Me.TextBoxMaximumLength.Name = "TextBoxMaximumLength"
        Me.TextBoxMaximumLength.Size = New System.Drawing.Size(25, 20)
        Me.TextBoxMaximumLength.TabIndex = 6
        Me.TextBoxMaximumLength.Text = "10"
        '
        'LabelMaximumLength
        '
        Me.LabelMaximumLength.AutoSize = True
        Me.LabelMaximumLength.Location = New System.Drawing.Point(130, 16)
        Me.LabelMaximumLength.Name = "LabelMaximumLength"
        Me.LabelMaximumLength.Size = New System.Drawing.Size(86, 13)
        Me.LabelMaximumLength.TabIndex = 5
        Me.LabelMaximumLength.Text = "Maximum length:"
        '
        'TextBoxMinimumLength
        '
        Me.TextBoxMinimumLength.Location = New System.Drawing.Point(97, 13)
        Me.TextBoxMinimumLength.Name = "TextBoxMinimumLength"
        Me.TextBoxMinimumLength.Size = New System.Drawing.Size(25, 20)
        Me.TextBoxMinimumLength.TabIndex = 5
        Me.TextBoxMinimumLength.Text = "1"
        '
        'LabelMinimumLength
        '
        Me.LabelMinimumLength.AutoSize = True
        Me.LabelMinimumLength.Location = New System.Drawing.Point(6, 16)
        Me.LabelMinimumLength.Name = "LabelMinimumLength"
        Me.LabelMinimumLength.Size = New System.Drawing.Size(83, 13)
        Me.LabelMinimumLength.TabIndex = 4
        Me.LabelMinimumLength.Text = "Minimum length:"
        '
        'ButtonGenerate
        '
        Me.ButtonGenerate.Location = New System.Drawing.Point(197, 101)
        Me.ButtonGenerate.Name = "ButtonGenerate"
        Me.ButtonGenerate.Size = New System.Drawing.Size(75, 23)
        Me.ButtonGenerate.TabIndex = 6
        Me.ButtonGenerate.Text = "Generate"
        Me.ButtonGenerate.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(12, 101)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 7
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FormSimpleExpression
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 136)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonGenerate)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormSimpleExpression"
        Me.Text = "Simple Expression"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxLowercaseLetters As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxUpperCaseLetters As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxMaximumLength As System.Windows.Forms.TextBox
    Friend WithEvents LabelMaximumLength As System.Windows.Forms.Label
    Friend WithEvents TextBoxMinimumLength As System.Windows.Forms.TextBox
    Friend WithEvents LabelMinimumLength As System.Windows.Forms.Label
    Friend WithEvents ButtonGenerate As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents CheckBoxDigits As System.Windows.Forms.CheckBox
End Class
