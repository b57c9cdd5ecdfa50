<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGuiScriptingList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormGuiScriptingList))
        Me.DataGridViewGuiScriptings = New System.Windows.Forms.DataGridView()
        Me.ButtonDeleteSelectedGuiScripting = New System.Windows.Forms.Button()
        Me.ButtonEditGuiScripting = New System.Windows.Forms.Button()
        Me.ButtonNewGuiScripting = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btnCopyScript = New System.Windows.Forms.Button()
        CType(Me.DataGridViewGuiScriptings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewGuiScriptings
        '
        Me.DataGridViewGuiScriptings.AllowUserToAddRows = False
        Me.DataGridViewGuiScriptings.AllowUserToDeleteRows = False
        Me.DataGridViewGuiScriptings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewGuiScriptings.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewGuiScriptings.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewGuiScriptings.Location = New System.Drawing.Point(18, 18)
        Me.DataGridViewGuiScriptings.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.DataGridViewGuiScriptings.MultiSelect = False
        Me.DataGridViewGuiScriptings.Name = "DataGridViewGuiScriptings"
        Me.DataGridViewGuiScriptings.ReadOnly = True
        Me.DataGridViewGuiScriptings.RowHeadersWidth = 62
        Me.DataGridViewGuiScriptings.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewGuiScriptings.Size = New System.Drawing.Size(998, 674)
        Me.DataGridViewGuiScriptings.TabIndex = 0
        '
        'ButtonDeleteSelectedGuiScripting
        '
        Me.ButtonDeleteSelectedGuiScripting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonDeleteSelectedGuiScripting.Location = New System.Drawing.Point(346, 702)
        Me.ButtonDeleteSelectedGuiScripting.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ButtonDeleteSelectedGuiScripting.Name = "ButtonDeleteSelectedGuiScripting"
        Me.ButtonDeleteSelectedGuiScripting.Size = New System.Drawing.Size(244, 35)
        Me.ButtonDeleteSelectedGuiScripting.TabIndex = 1
        Me.ButtonDeleteSelectedGuiScripting.Text = "Delete selected GuiScripting"
        Me.ButtonDeleteSelectedGuiScripting.UseVisualStyleBackColor = True
        '
        'ButtonEditGuiScripting
        '
        Me.ButtonEditGuiScripting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditGuiScripting.Location = New System.Drawing.Point(183, 702)
        Me.ButtonEditGuiScripting.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ButtonEditGuiScripting.Name = "ButtonEditGuiScripting"
        Me.ButtonEditGuiScripting.Size = New System.Drawing.Size(154, 35)
        Me.ButtonEditGuiScripting.TabIndex = 2
        Me.ButtonEditGuiScripting.Text = "Edit GuiScripting"
        Me.ButtonEditGuiScripting.UseVisualStyleBackColor = True
        '
        'ButtonNewGuiScripting
        '
        Me.ButtonNewGuiScripting.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonNewGuiScripting.Location = New System.Drawing.Point(18, 702)
        Me.ButtonNewGuiScripting.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ButtonNewGuiScripting.Name = "ButtonNewGuiScripting"
        Me.ButtonNewGuiScripting.Size = New System.Drawing.Size(156, 35)
        Me.ButtonNewGuiScripting.TabIndex = 3
        Me.ButtonNewGuiScripting.Text = "New GuiScripting"
        Me.ButtonNewGuiScripting.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(903, 702)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(112, 35)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "Close"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'btnCopyScript
        '
        Me.btnCopyScript.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCopyScript.Location = New System.Drawing.Point(603, 702)
        Me.btnCopyScript.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCopyScript.Name = "btnCopyScript"
        Me.btnCopyScript.Size = New System.Drawing.Size(209, 35)
        Me.btnCopyScript.TabIndex = 5
        Me.btnCopyScript.Text = "Copy sel. GuiScript."
        Me.btnCopyScript.UseVisualStyleBackColor = True
        '
        'FormGuiScriptingList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1034, 755)
        Me.Controls.Add(Me.btnCopyScript)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.ButtonNewGuiScripting)
        Me.Controls.Add(Me.ButtonEditGuiScripting)
        Me.Controls.Add(Me.ButtonDeleteSelectedGuiScripting)
        Me.Controls.Add(Me.DataGridViewGuiScriptings)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "FormGuiScriptingList"
        Me.Text = "GuiScripting List"
        CType(Me.DataGridViewGuiScriptings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DataGridViewGuiScriptings As DataGridView
    Friend WithEvents ButtonDeleteSelectedGuiScripting As Button
    Friend WithEvents ButtonEditGuiScripting As Button
    Friend WithEvents ButtonNewGuiScripting As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents btnCopyScript As Button
End Class
