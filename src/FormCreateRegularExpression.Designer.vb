<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormCreateRegularExpression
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCreateRegularExpression))
        Me.ButtonSimpleRegularExpression = New System.Windows.Forms.Button()
        Me.ButtonComplexRegularExpression = New System.Windows.Forms.Button()
        Me.TextBoxRegularExpression = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ButtonSimpleRegularExpression
        '
        Me.ButtonSimpleRegularExpression.Location = New System.Drawing.Point(18, 18)
        Me.ButtonSimpleRegularExpression.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ButtonSimpleRegularExpression.Name = "ButtonSimpleRegularExpression"
        Me.ButtonSimpleRegularExpression.Size = New System.Drawing.Size(273, 35)
        Me.ButtonSimpleRegularExpression.TabIndex = 0
        Me.ButtonSimpleRegularExpression.Text = "Simple Regular Expression"
        Me.ButtonSimpleRegularExpression.UseVisualStyleBackColor = True
        '
        'ButtonComplexRegularExpression
        '
        Me.ButtonComplexRegularExpression.Location = New System.Drawing.Point(300, 18)
        Me.ButtonComplexRegularExpression.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ButtonComplexRegularExpression.Name = "ButtonComplexRegularExpression"
        Me.ButtonComplexRegularExpression.Size = New System.Drawing.Size(273, 35)
        Me.ButtonComplexRegularExpression.TabIndex = 1
        Me.ButtonComplexRegularExpression.Text = "Complex Regular Expression"
        Me.ButtonComplexRegularExpression.UseVisualStyleBackColor = True
        '
        'TextBoxRegularExpression
        '
        Me.TextBoxRegularExpression.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxRegularExpression.Location = New System.Drawing.Point(18, 66)
        Me.TextBoxRegularExpression.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TextBoxRegularExpression.Name = "TextBoxRegularExpression"
        Me.TextBoxRegularExpression.Size = New System.Drawing.Size(490, 26)
        Me.TextBoxRegularExpression.TabIndex = 2
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(519, 63)
        Me.ButtonOK.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(48, 35)
        Me.ButtonOK.TabIndex = 3
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'FormCreateRegularExpression
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(585, 115)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.TextBoxRegularExpression)
        Me.Controls.Add(Me.ButtonComplexRegularExpression)
        Me.Controls.Add(Me.ButtonSimpleRegularExpression)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormCreateRegularExpression"
        Me.Text = "Create Regular Expression"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonSimpleRegularExpression As Button
    Friend WithEvents ButtonComplexRegularExpression As Button
    Friend WithEvents TextBoxRegularExpression As TextBox
    Friend WithEvents ButtonOK As Button
End Class
