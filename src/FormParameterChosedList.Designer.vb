<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormParameterChosedList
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ButtonNewParameter = New System.Windows.Forms.Button()
        Me.ButtonEditParameter = New System.Windows.Forms.Button()
        Me.ButtonDeleteSelectedParameter = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 12)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(665, 349)
        Me.DataGridView1.TabIndex = 1
        '
        'ButtonNewParameter
        '
        Me.ButtonNewParameter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonNewParameter.Location = New System.Drawing.Point(12, 367)
        Me.ButtonNewParameter.Name = "ButtonNewParameter"
        Me.ButtonNewParameter.Size = New System.Drawing.Size(109, 23)
        Me.ButtonNewParameter.TabIndex = 2
        Me.ButtonNewParameter.Text = "New Parameter"
        Me.ButtonNewParameter.UseVisualStyleBackColor = True
        '
        'ButtonEditParameter
        '
        Me.ButtonEditParameter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditParameter.Location = New System.Drawing.Point(127, 367)
        Me.ButtonEditParameter.Name = "ButtonEditParameter"
        Me.ButtonEditParameter.Size = New System.Drawing.Size(109, 23)
        Me.ButtonEditParameter.TabIndex = 3
        Me.ButtonEditParameter.Text = "Edit Parameter"
        Me.ButtonEditParameter.UseVisualStyleBackColor = True
        '
        'ButtonDeleteSelectedParameter
        '
        Me.ButtonDeleteSelectedParameter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonDeleteSelectedParameter.Location = New System.Drawing.Point(242, 367)
        Me.ButtonDeleteSelectedParameter.Name = "ButtonDeleteSelectedParameter"
        Me.ButtonDeleteSelectedParameter.Size = New System.Drawing.Size(179, 23)
        Me.ButtonDeleteSelectedParameter.TabIndex = 4
        Me.ButtonDeleteSelectedParameter.Text = "Delete selected Parameter"
        Me.ButtonDeleteSelectedParameter.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.Location = New System.Drawing.Point(568, 367)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(109, 23)
        Me.ButtonClose.TabIndex = 5
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'FormParameterChosedList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 396)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonDeleteSelectedParameter)
        Me.Controls.Add(Me.ButtonEditParameter)
        Me.Controls.Add(Me.ButtonNewParameter)
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "FormParameterChosedList"
        Me.Text = "Parameter List"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents ButtonNewParameter As Button
    Friend WithEvents ButtonEditParameter As Button
    Friend WithEvents ButtonDeleteSelectedParameter As Button
    Friend WithEvents ButtonClose As Button
End Class
