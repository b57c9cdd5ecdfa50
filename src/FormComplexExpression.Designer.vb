<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormComplexExpression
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormComplexExpression))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxComplexUpperLimit = New System.Windows.Forms.TextBox()
        Me.TextBoxComplexLowerLimit = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBoxAddSimpleBefore = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAddSimpleAfter = New System.Windows.Forms.CheckBox()
        Me.ButtonGenerateComplex = New System.Windows.Forms.Button()
        Me.GroupBoxSimpleRegularExpressionBefore = New System.Windows.Forms.GroupBox()
        Me.CheckBoxDigitsBefore = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLowercaseLettersBefore = New System.Windows.Forms.CheckBox()
        Me.CheckBoxUpperCaseLettersBefore = New System.Windows.Forms.CheckBox()
        Me.TextBoxMaximumLengthBefore = New System.Windows.Forms.TextBox()
        Me.LabelMaximumLengthBefore = New System.Windows.Forms.Label()
        Me.TextBoxMinimumLengthBefore = New System.Windows.Forms.TextBox()
        Me.LabelMinimumLengthBefore = New System.Windows.Forms.Label()
        Me.GroupBoxSimpleRegularExpressionAfter = New System.Windows.Forms.GroupBox()
        Me.CheckBoxDigitsAfter = New System.Windows.Forms.CheckBox()
        Me.CheckBoxLowercaseLettersAfter = New System.Windows.Forms.CheckBox()
        Me.CheckBoxUppercaseLettersAfter = New System.Windows.Forms.CheckBox()
        Me.TextBoxMaximumLengthAfter = New System.Windows.Forms.TextBox()
        Me.LabelMaximumLengthAfter = New System.Windows.Forms.Label()
        Me.TextBoxMinimumLengthAfter = New System.Windows.Forms.TextBox()
        Me.LabelMinimumLengthAfter = New System.Windows.Forms.Label()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.LabelValidLengths = New System.Windows.Forms.Label()
        Me.LabelValidLengthsDisplay = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxSimpleRegularExpressionBefore.SuspendLayout()
        Me.GroupBoxSimpleRegularExpressionAfter.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.TextBoxComplexUpperLimit)
        Me.GroupBox2.Controls.Add(Me.TextBoxComplexLowerLimit)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(260, 47)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Number Range"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(182, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "and"
        '
        'TextBoxComplexUpperLimit
        '
        Me.TextBoxComplexUpperLimit.Location = New System.Drawing.Point(206, 13)
        Me.TextBoxComplexUpperLimit.Name = "TextBoxComplexUpperLimit"
        Me.TextBoxComplexUpperLimit.Size = New System.Drawing.Size(39, 20)
        Me.TextBoxComplexUpperLimit.TabIndex = 9
        '
        'TextBoxComplexLowerLimit
        '
        Me.TextBoxComplexLowerLimit.Location = New System.Drawing.Point(141, 13)
        Me.TextBoxComplexLowerLimit.Name = "TextBoxComplexLowerLimit"
        Me.TextBoxComplexLowerLimit.Size = New System.Drawing.Size(39, 20)
        Me.TextBoxComplexLowerLimit.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "number (000-999) between"
        '
        'CheckBoxAddSimpleBefore
        '
        Me.CheckBoxAddSimpleBefore.AutoSize = True
        Me.CheckBoxAddSimpleBefore.Location = New System.Drawing.Point(12, 65)
        Me.CheckBoxAddSimpleBefore.Name = "CheckBoxAddSimpleBefore"
        Me.CheckBoxAddSimpleBefore.Size = New System.Drawing.Size(205, 17)
        Me.CheckBoxAddSimpleBefore.TabIndex = 9
        Me.CheckBoxAddSimpleBefore.Text = "Add simple expression before complex"
        Me.CheckBoxAddSimpleBefore.UseVisualStyleBackColor = True
        '
        'CheckBoxAddSimpleAfter
        '
        Me.CheckBoxAddSimpleAfter.AutoSize = True
        Me.CheckBoxAddSimpleAfter.Location = New System.Drawing.Point(12, 177)
        Me.CheckBoxAddSimpleAfter.Name = "CheckBoxAddSimpleAfter"
        Me.CheckBoxAddSimpleAfter.Size = New System.Drawing.Size(196, 17)
        Me.CheckBoxAddSimpleAfter.TabIndex = 10
        Me.CheckBoxAddSimpleAfter.Text = "Add simple expression after complex"
        Me.CheckBoxAddSimpleAfter.UseVisualStyleBackColor = True
        '
        'ButtonGenerateComplex
        '
        Me.ButtonGenerateComplex.Location = New System.Drawing.Point(197, 310)
        Me.ButtonGenerateComplex.Name = "ButtonGenerateComplex"
        Me.ButtonGenerateComplex.Size = New System.Drawing.Size(75, 23)
        Me.ButtonGenerateComplex.TabIndex = 6
        Me.ButtonGenerateComplex.Text = "Generate"
        Me.ButtonGenerateComplex.UseVisualStyleBackColor = True
        '
        'GroupBoxSimpleRegularExpressionBefore
        '
        Me.GroupBoxSimpleRegularExpressionBefore.Controls.Add(Me.CheckBoxDigitsBefore)
        Me.GroupBoxSimpleRegularExpressionBefore.Controls.Add(Me.CheckBoxLowercaseLettersBefore)
        Me.GroupBoxSimpleRegularExpressionBefore.Controls.Add(Me.CheckBoxUpperCaseLettersBefore)
        Me.GroupBoxSimpleRegularExpressionBefore.Controls.Add(Me.TextBoxMaximumLengthBefore)
        Me.GroupBoxSimpleRegularExpressionBefore.Controls.Add(Me.LabelMaximumLengthBefore)
        Me.GroupBoxSimpleRegularExpressionBefore.Controls.Add(Me.TextBoxMinimumLengthBefore)
        Me.GroupBoxSimpleRegularExpressionBefore.Controls.Add(Me.LabelMinimumLengthBefore)
        Me.GroupBoxSimpleRegularExpressionBefore.Enabled = False
        Me.GroupBoxSimpleRegularExpressionBefore.Location = New System.Drawing.Point(12, 88)
        Me.GroupBoxSimpleRegularExpressionBefore.Name = "GroupBoxSimpleRegularExpressionBefore"
        Me.GroupBoxSimpleRegularExpressionBefore.Size = New System.Drawing.Size(260, 83)
        Me.GroupBoxSimpleRegularExpressionBefore.TabIndex = 11
        Me.GroupBoxSimpleRegularExpressionBefore.TabStop = False
        Me.GroupBoxSimpleRegularExpressionBefore.Text = "Simple Regular Expression"
        '
        'CheckBoxDigitsBefore
        '
        Me.CheckBoxDigitsBefore.AutoSize = True
        Me.CheckBoxDigitsBefore.Checked = True
        Me.CheckBoxDigitsBefore.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDigitsBefore.Location = New System.Drawing.Point(6, 62)
        Me.CheckBoxDigitsBefore.Name = "CheckBoxDigitsBefore"
        Me.CheckBoxDigitsBefore.Size = New System.Drawing.Size(52, 17)
        Me.CheckBoxDigitsBefore.TabIndex = 10
        Me.CheckBoxDigitsBefore.Text = "Digits"
        Me.CheckBoxDigitsBefore.UseVisualStyleBackColor = True
        '
        'CheckBoxLowercaseLettersBefore
        '
        Me.CheckBoxLowercaseLettersBefore.AutoSize = True
        Me.CheckBoxLowercaseLettersBefore.Location = New System.Drawing.Point(121, 39)
        Me.CheckBoxLowercaseLettersBefore.Name = "CheckBoxLowercaseLettersBefore"
        Me.CheckBoxLowercaseLettersBefore.Size = New System.Drawing.Size(109, 17)
        Me.CheckBoxLowercaseLettersBefore.TabIndex = 8
        Me.CheckBoxLowercaseLettersBefore.Text = "Lowercase letters"
        Me.CheckBoxLowercaseLettersBefore.UseVisualStyleBackColor = True
        '
        'CheckBoxUpperCaseLettersBefore
        '
        Me.CheckBoxUpperCaseLettersBefore.AutoSize = True
        Me.CheckBoxUpperCaseLettersBefore.Location = New System.Drawing.Point(6, 39)
        Me.CheckBoxUpperCaseLettersBefore.Name = "CheckBoxUpperCaseLettersBefore"
        Me.CheckBoxUpperCaseLettersBefore.Size = New System.Drawing.Size(109, 17)
        Me.CheckBoxUpperCaseLettersBefore.TabIndex = 7
        Me.CheckBoxUpperCaseLettersBefore.Text = "Uppercase letters"
        Me.CheckBoxUpperCaseLettersBefore.UseVisualStyleBackColor = True
        '
        'TextBoxMaximumLengthBefore
        '
        Me.TextBoxMaximumLengthBefore.Location = New System.Drawing.Point(224, 13)
        Me.TextBoxMaximumLengthBefore.Name = "TextBoxMaximumLengthBefore"
        Me.TextBoxMaximumLengthBefore.Size = New System.Drawing.Size(25, 20)
        Me.TextBoxMaximumLengthBefore.TabIndex = 6
        Me.TextBoxMaximumLengthBefore.Text = "10"
        '
        'LabelMaximumLengthBefore
        '
        Me.LabelMaximumLengthBefore.AutoSize = True
        Me.LabelMaximumLengthBefore.Location = New System.Drawing.Point(130, 16)
        Me.LabelMaximumLengthBefore.Name = "LabelMaximumLengthBefore"
        Me.LabelMaximumLengthBefore.Size = New System.Drawing.Size(86, 13)
        Me.LabelMaximumLengthBefore.TabIndex = 5
        Me.LabelMaximumLengthBefore.Text = "Maximum length:"
        '
        'TextBoxMinimumLengthBefore
        '
        Me.TextBoxMinimumLengthBefore.Location = New System.Drawing.Point(97, 13)
        Me.TextBoxMinimumLengthBefore.Name = "TextBoxMinimumLengthBefore"
        Me.TextBoxMinimumLengthBefore.Size = New System.Drawing.Size(25, 20)
        Me.TextBoxMinimumLengthBefore.TabIndex = 5
        Me.TextBoxMinimumLengthBefore.Text = "1"
        '
        'LabelMinimumLengthBefore
        '
        Me.LabelMinimumLengthBefore.AutoSize = True
        Me.LabelMinimumLengthBefore.Location = New System.Drawing.Point(6, 16)
        Me.LabelMinimumLengthBefore.Name = "LabelMinimumLengthBefore"
        Me.LabelMinimumLengthBefore.Size = New System.Drawing.Size(83, 13)
        Me.LabelMinimumLengthBefore.TabIndex = 4
        Me.LabelMinimumLengthBefore.Text = "Minimum length:"
        '
        'GroupBoxSimpleRegularExpressionAfter
        '
        Me.GroupBoxSimpleRegularExpressionAfter.Controls.Add(Me.CheckBoxDigitsAfter)
        Me.GroupBoxSimpleRegularExpressionAfter.Controls.Add(Me.CheckBoxLowercaseLettersAfter)
        Me.GroupBoxSimpleRegularExpressionAfter.Controls.Add(Me.CheckBoxUppercaseLettersAfter)
        Me.GroupBoxSimpleRegularExpressionAfter.Controls.Add(Me.TextBoxMaximumLengthAfter)
        Me.GroupBoxSimpleRegularExpressionAfter.Controls.Add(Me.LabelMaximumLengthAfter)
        Me.GroupBoxSimpleRegularExpressionAfter.Controls.Add(Me.TextBoxMinimumLengthAfter)
        Me.GroupBoxSimpleRegularExpressionAfter.Controls.Add(Me.LabelMinimumLengthAfter)
        Me.GroupBoxSimpleRegularExpressionAfter.Enabled = False
        Me.GroupBoxSimpleRegularExpressionAfter.Location = New System.Drawing.Point(12, 200)
        Me.GroupBoxSimpleRegularExpressionAfter.Name = "GroupBoxSimpleRegularExpressionAfter"
        Me.GroupBoxSimpleRegularExpressionAfter.Size = New System.Drawing.Size(260, 83)
        Me.GroupBoxSimpleRegularExpressionAfter.TabIndex = 12
        Me.GroupBoxSimpleRegularExpressionAfter.TabStop = False
        Me.GroupBoxSimpleRegularExpressionAfter.Text = "Simple Regular Expression"
        '
        'CheckBoxDigitsAfter
        '
        Me.CheckBoxDigitsAfter.AutoSize = True
        Me.CheckBoxDigitsAfter.Checked = True
        Me.CheckBoxDigitsAfter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDigitsAfter.Location = New System.Drawing.Point(6, 60)
        Me.CheckBoxDigitsAfter.Name = "CheckBoxDigitsAfter"
        Me.CheckBoxDigitsAfter.Size = New System.Drawing.Size(52, 17)
        Me.CheckBoxDigitsAfter.TabIndex = 10
        Me.CheckBoxDigitsAfter.Text = "Digits"
        Me.CheckBoxDigitsAfter.UseVisualStyleBackColor = True
        '
        'CheckBoxLowercaseLettersAfter
        '
        Me.CheckBoxLowercaseLettersAfter.AutoSize = True
        Me.CheckBoxLowercaseLettersAfter.Location = New System.Drawing.Point(121, 39)
        Me.CheckBoxLowercaseLettersAfter.Name = "CheckBoxLowercaseLettersAfter"
        Me.CheckBoxLowercaseLettersAfter.Size = New System.Drawing.Size(109, 17)
        Me.CheckBoxLowercaseLettersAfter.TabIndex = 8
        Me.CheckBoxLowercaseLettersAfter.Text = "Lowercase letters"
        Me.CheckBoxLowercaseLettersAfter.UseVisualStyleBackColor = True
        '
        'CheckBoxUppercaseLettersAfter
        '
        Me.CheckBoxUppercaseLettersAfter.AutoSize = True
        Me.CheckBoxUppercaseLettersAfter.Location = New System.Drawing.Point(6, 39)
        Me.CheckBoxUppercaseLettersAfter.Name = "CheckBoxUppercaseLettersAfter"
        Me.CheckBoxUppercaseLettersAfter.Size = New System.Drawing.Size(109, 17)
        Me.CheckBoxUppercaseLettersAfter.TabIndex = 7
        Me.CheckBoxUppercaseLettersAfter.Text = "Uppercase letters"
        Me.CheckBoxUppercaseLettersAfter.UseVisualStyleBackColor = True
        '
        'TextBoxMaximumLengthAfter
        '
        Me.TextBoxMaximumLengthAfter.Location = New System.Drawing.Point(224, 13)
        Me.TextBoxMaximumLengthAfter.Name = "TextBoxMaximumLengthAfter"
        Me.TextBoxMaximumLengthAfter.Size = New System.Drawing.Size(25, 20)
        Me.TextBoxMaximumLengthAfter.TabIndex = 6
        Me.TextBoxMaximumLengthAfter.Text = "10"
        '
        'LabelMaximumLengthAfter
        '
        Me.LabelMaximumLengthAfter.AutoSize = True
        Me.LabelMaximumLengthAfter.Location = New System.Drawing.Point(130, 16)
        Me.LabelMaximumLengthAfter.Name = "LabelMaximumLengthAfter"
        Me.LabelMaximumLengthAfter.Size = New System.Drawing.Size(86, 13)
        Me.LabelMaximumLengthAfter.TabIndex = 5
        Me.LabelMaximumLengthAfter.Text = "Maximum length:"
        '
        'TextBoxMinimumLengthAfter
        '
        Me.TextBoxMinimumLengthAfter.Location = New System.Drawing.Point(97, 13)
        Me.TextBoxMinimumLengthAfter.Name = "TextBoxMinimumLengthAfter"
        Me.TextBoxMinimumLengthAfter.Size = New System.Drawing.Size(25, 20)
        Me.TextBoxMinimumLengthAfter.TabIndex = 5
        Me.TextBoxMinimumLengthAfter.Text = "1"
        '
        'LabelMinimumLengthAfter
        '
        Me.LabelMinimumLengthAfter.AutoSize = True
        Me.LabelMinimumLengthAfter.Location = New System.Drawing.Point(6, 16)
        Me.LabelMinimumLengthAfter.Name = "LabelMinimumLengthAfter"
        Me.LabelMinimumLengthAfter.Size = New System.Drawing.Size(83, 13)
        Me.LabelMinimumLengthAfter.TabIndex = 4
        Me.LabelMinimumLengthAfter.Text = "Minimum length:"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(12, 310)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 13
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LabelValidLengths
        '
        Me.LabelValidLengths.AutoSize = True
        Me.LabelValidLengths.Location = New System.Drawing.Point(15, 286)
        Me.LabelValidLengths.Name = "LabelValidLengths"
        Me.LabelValidLengths.Size = New System.Drawing.Size(69, 13)
        Me.LabelValidLengths.TabIndex = 14
        Me.LabelValidLengths.Text = "Valid Length:"
        '
        'LabelValidLengthsDisplay
        '
        Me.LabelValidLengthsDisplay.AutoSize = True
        Me.LabelValidLengthsDisplay.Location = New System.Drawing.Point(85, 286)
        Me.LabelValidLengthsDisplay.Name = "LabelValidLengthsDisplay"
        Me.LabelValidLengthsDisplay.Size = New System.Drawing.Size(0, 13)
        Me.LabelValidLengthsDisplay.TabIndex = 15
        '
        'FormComplexExpression
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 345)
        Me.Controls.Add(Me.LabelValidLengthsDisplay)
        Me.Controls.Add(Me.LabelValidLengths)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.GroupBoxSimpleRegularExpressionAfter)
        Me.Controls.Add(Me.GroupBoxSimpleRegularExpressionBefore)
        Me.Controls.Add(Me.CheckBoxAddSimpleBefore)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.CheckBoxAddSimpleAfter)
        Me.Controls.Add(Me.ButtonGenerateComplex)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormComplexExpression"
        Me.Text = "Complex Expression"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBoxSimpleRegularExpressionBefore.ResumeLayout(False)
        Me.GroupBoxSimpleRegularExpressionBefore.PerformLayout()
        Me.GroupBoxSimpleRegularExpressionAfter.ResumeLayout(False)
        Me.GroupBoxSimpleRegularExpressionAfter.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxAddSimpleBefore As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxAddSimpleAfter As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxComplexUpperLimit As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxComplexLowerLimit As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonGenerateComplex As System.Windows.Forms.Button
    Friend WithEvents GroupBoxSimpleRegularExpressionBefore As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxLowercaseLettersBefore As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxUpperCaseLettersBefore As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxMaximumLengthBefore As System.Windows.Forms.TextBox
    Friend WithEvents LabelMaximumLengthBefore As System.Windows.Forms.Label
    Friend WithEvents TextBoxMinimumLengthBefore As System.Windows.Forms.TextBox
    Friend WithEvents LabelMinimumLengthBefore As System.Windows.Forms.Label
    Friend WithEvents GroupBoxSimpleRegularExpressionAfter As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxLowercaseLettersAfter As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxUppercaseLettersAfter As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxMaximumLengthAfter As System.Windows.Forms.TextBox
    Friend WithEvents LabelMaximumLengthAfter As System.Windows.Forms.Label
    Friend WithEvents TextBoxMinimumLengthAfter As System.Windows.Forms.TextBox
    Friend WithEvents LabelMinimumLengthAfter As System.Windows.Forms.Label
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents CheckBoxDigitsBefore As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxDigitsAfter As System.Windows.Forms.CheckBox
    Friend WithEvents LabelValidLengths As System.Windows.Forms.Label
    Friend WithEvents LabelValidLengthsDisplay As System.Windows.Forms.Label
End Class
