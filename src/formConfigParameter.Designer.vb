<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class formConfigParameter
    Inherits System.Windows.Forms.Form

    'Der Designer benötigt die Form zum Bearbeiten.
    'Das Bearbeiten der Form ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten der Form ist nicht mit dem Code-Editor möglich.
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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents textboxConfigParameterName As TextBox
    Friend WithEvents textboxConfigParameterValue As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ButtonOK As Button
    Friend WithEvents RichTextBoxComment As RichTextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ButtonSave As Button

    'Hinweis: Die folgende Prozedur ist für den Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formConfigParameter))
        Me.textboxConfigParameterName = New System.Windows.Forms.TextBox()
        Me.textboxConfigParameterValue = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.RichTextBoxComment = New System.Windows.Forms.RichTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'textboxConfigParameterName
        '
        Me.textboxConfigParameterName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textboxConfigParameterName.Location = New System.Drawing.Point(253, 27)
        Me.textboxConfigParameterName.Name = "textboxConfigParameterName"
        Me.textboxConfigParameterName.Size = New System.Drawing.Size(508, 26)
        Me.textboxConfigParameterName.TabIndex = 0
        '
        'textboxConfigParameterValue
        '
        Me.textboxConfigParameterValue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textboxConfigParameterValue.Location = New System.Drawing.Point(253, 59)
        Me.textboxConfigParameterValue.Name = "textboxConfigParameterValue"
        Me.textboxConfigParameterValue.Size = New System.Drawing.Size(508, 26)
        Me.textboxConfigParameterValue.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(179, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Config Parameter Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(178, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Config Parameter Value"
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(637, 179)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(124, 31)
        Me.ButtonOK.TabIndex = 4
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'RichTextBoxComment
        '
        Me.RichTextBoxComment.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxComment.Location = New System.Drawing.Point(253, 99)
        Me.RichTextBoxComment.Name = "RichTextBoxComment"
        Me.RichTextBoxComment.Size = New System.Drawing.Size(506, 70)
        Me.RichTextBoxComment.TabIndex = 5
        Me.RichTextBoxComment.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(206, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Config Parameter Comment"
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(635, 179)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(124, 31)
        Me.ButtonSave.TabIndex = 7
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'formConfigParameter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(786, 222)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.RichTextBoxComment)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.textboxConfigParameterValue)
        Me.Controls.Add(Me.textboxConfigParameterName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "formConfigParameter"
        Me.Text = "Config Parameter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
