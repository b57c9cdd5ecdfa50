<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRegEx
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRegEx))
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.LabelValidRegEx = New System.Windows.Forms.Label()
        Me.LabelFaultyRegEx = New System.Windows.Forms.Label()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonAddValidRegEx = New System.Windows.Forms.Button()
        Me.ButtonAddFaultyRegEx = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(401, 322)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 1
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'LabelValidRegEx
        '
        Me.LabelValidRegEx.AutoSize = True
        Me.LabelValidRegEx.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelValidRegEx.Location = New System.Drawing.Point(12, 9)
        Me.LabelValidRegEx.Name = "LabelValidRegEx"
        Me.LabelValidRegEx.Size = New System.Drawing.Size(312, 24)
        Me.LabelValidRegEx.TabIndex = 2
        Me.LabelValidRegEx.Text = "Regular Expression for Valid Values"
        '
        'LabelFaultyRegEx
        '
        Me.LabelFaultyRegEx.AutoSize = True
        Me.LabelFaultyRegEx.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelFaultyRegEx.Location = New System.Drawing.Point(12, 163)
        Me.LabelFaultyRegEx.Name = "LabelFaultyRegEx"
        Me.LabelFaultyRegEx.Size = New System.Drawing.Size(323, 24)
        Me.LabelFaultyRegEx.TabIndex = 3
        Me.LabelFaultyRegEx.Text = "Regular Expression for Invalid Values"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(12, 322)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonAddValidRegEx
        '
        Me.ButtonAddValidRegEx.Location = New System.Drawing.Point(377, 9)
        Me.ButtonAddValidRegEx.Name = "ButtonAddValidRegEx"
        Me.ButtonAddValidRegEx.Size = New System.Drawing.Size(108, 24)
        Me.ButtonAddValidRegEx.TabIndex = 25
        Me.ButtonAddValidRegEx.Text = "Add Valid RegEx"
        Me.ButtonAddValidRegEx.UseVisualStyleBackColor = True
        '
        'ButtonAddFaultyRegEx
        '
        Me.ButtonAddFaultyRegEx.Location = New System.Drawing.Point(368, 163)
        Me.ButtonAddFaultyRegEx.Name = "ButtonAddFaultyRegEx"
        Me.ButtonAddFaultyRegEx.Size = New System.Drawing.Size(108, 24)
        Me.ButtonAddFaultyRegEx.TabIndex = 26
        Me.ButtonAddFaultyRegEx.Text = "Add Faulty RegEx"
        Me.ButtonAddFaultyRegEx.UseVisualStyleBackColor = True
        '
        'FormRegEx
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(488, 360)
        Me.Controls.Add(Me.ButtonAddFaultyRegEx)
        Me.Controls.Add(Me.ButtonAddValidRegEx)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.LabelFaultyRegEx)
        Me.Controls.Add(Me.LabelValidRegEx)
        Me.Controls.Add(Me.ButtonSave)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(504, 395)
        Me.MinimumSize = New System.Drawing.Size(504, 395)
        Me.Name = "FormRegEx"
        Me.Text = "Scan Value Validation by Regular Expression"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonSave As Button
    Friend WithEvents LabelValidRegEx As Label
    Friend WithEvents LabelFaultyRegEx As Label
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonAddValidRegEx As Button
    Friend WithEvents ButtonAddFaultyRegEx As Button
End Class
