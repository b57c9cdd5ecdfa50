<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBlePointAlter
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
        Me.LabelBlePointName = New System.Windows.Forms.Label()
        Me.LabelComment = New System.Windows.Forms.Label()
        Me.ButtonAddPowerShellScript = New System.Windows.Forms.Button()
        Me.ButtonEditPowerShellScript = New System.Windows.Forms.Button()
        Me.ButtonRemovePowerShellScript = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonAddBeacon = New System.Windows.Forms.Button()
        Me.ButtonAddNewBeacon = New System.Windows.Forms.Button()
        Me.ButtonEditBeacon = New System.Windows.Forms.Button()
        Me.ButtonRemoveBeacon = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.LabelPeriodOfTime = New System.Windows.Forms.Label()
        Me.LabelDistance = New System.Windows.Forms.Label()
        Me.RichTextBoxBlePointName = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxPeriodOfTime = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxDistance = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxComment = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxPowerShellScript = New System.Windows.Forms.RichTextBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelBlePointName
        '
        Me.LabelBlePointName.AutoSize = True
        Me.LabelBlePointName.Location = New System.Drawing.Point(16, 21)
        Me.LabelBlePointName.Name = "LabelBlePointName"
        Me.LabelBlePointName.Size = New System.Drawing.Size(80, 13)
        Me.LabelBlePointName.TabIndex = 0
        Me.LabelBlePointName.Text = "BlePoint Name:"
        '
        'LabelComment
        '
        Me.LabelComment.AutoSize = True
        Me.LabelComment.Location = New System.Drawing.Point(42, 57)
        Me.LabelComment.Name = "LabelComment"
        Me.LabelComment.Size = New System.Drawing.Size(54, 13)
        Me.LabelComment.TabIndex = 2
        Me.LabelComment.Text = "Comment:"
        '
        'ButtonAddPowerShellScript
        '
        Me.ButtonAddPowerShellScript.Location = New System.Drawing.Point(19, 98)
        Me.ButtonAddPowerShellScript.Name = "ButtonAddPowerShellScript"
        Me.ButtonAddPowerShellScript.Size = New System.Drawing.Size(174, 23)
        Me.ButtonAddPowerShellScript.TabIndex = 4
        Me.ButtonAddPowerShellScript.Text = "Add PowerShell Script:"
        Me.ButtonAddPowerShellScript.UseVisualStyleBackColor = True
        '
        'ButtonEditPowerShellScript
        '
        Me.ButtonEditPowerShellScript.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditPowerShellScript.Location = New System.Drawing.Point(494, 98)
        Me.ButtonEditPowerShellScript.Name = "ButtonEditPowerShellScript"
        Me.ButtonEditPowerShellScript.Size = New System.Drawing.Size(75, 23)
        Me.ButtonEditPowerShellScript.TabIndex = 6
        Me.ButtonEditPowerShellScript.Text = "Edit"
        Me.ButtonEditPowerShellScript.UseVisualStyleBackColor = True
        '
        'ButtonRemovePowerShellScript
        '
        Me.ButtonRemovePowerShellScript.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRemovePowerShellScript.Location = New System.Drawing.Point(591, 97)
        Me.ButtonRemovePowerShellScript.Name = "ButtonRemovePowerShellScript"
        Me.ButtonRemovePowerShellScript.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRemovePowerShellScript.TabIndex = 7
        Me.ButtonRemovePowerShellScript.Text = "Remove"
        Me.ButtonRemovePowerShellScript.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(19, 138)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(647, 213)
        Me.DataGridView1.TabIndex = 8
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(19, 361)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 9
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonAddBeacon
        '
        Me.ButtonAddBeacon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddBeacon.Location = New System.Drawing.Point(100, 361)
        Me.ButtonAddBeacon.Name = "ButtonAddBeacon"
        Me.ButtonAddBeacon.Size = New System.Drawing.Size(109, 23)
        Me.ButtonAddBeacon.TabIndex = 10
        Me.ButtonAddBeacon.Text = "Add Beacon"
        Me.ButtonAddBeacon.UseVisualStyleBackColor = True
        '
        'ButtonAddNewBeacon
        '
        Me.ButtonAddNewBeacon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddNewBeacon.Location = New System.Drawing.Point(217, 361)
        Me.ButtonAddNewBeacon.Name = "ButtonAddNewBeacon"
        Me.ButtonAddNewBeacon.Size = New System.Drawing.Size(109, 23)
        Me.ButtonAddNewBeacon.TabIndex = 11
        Me.ButtonAddNewBeacon.Text = "Add new Beacon"
        Me.ButtonAddNewBeacon.UseVisualStyleBackColor = True
        '
        'ButtonEditBeacon
        '
        Me.ButtonEditBeacon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditBeacon.Location = New System.Drawing.Point(332, 361)
        Me.ButtonEditBeacon.Name = "ButtonEditBeacon"
        Me.ButtonEditBeacon.Size = New System.Drawing.Size(109, 23)
        Me.ButtonEditBeacon.TabIndex = 12
        Me.ButtonEditBeacon.Text = "Edit Beacon"
        Me.ButtonEditBeacon.UseVisualStyleBackColor = True
        '
        'ButtonRemoveBeacon
        '
        Me.ButtonRemoveBeacon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonRemoveBeacon.Location = New System.Drawing.Point(447, 361)
        Me.ButtonRemoveBeacon.Name = "ButtonRemoveBeacon"
        Me.ButtonRemoveBeacon.Size = New System.Drawing.Size(109, 23)
        Me.ButtonRemoveBeacon.TabIndex = 13
        Me.ButtonRemoveBeacon.Text = "Remove Beacon"
        Me.ButtonRemoveBeacon.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(591, 361)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 14
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'LabelPeriodOfTime
        '
        Me.LabelPeriodOfTime.AutoSize = True
        Me.LabelPeriodOfTime.Location = New System.Drawing.Point(363, 57)
        Me.LabelPeriodOfTime.Name = "LabelPeriodOfTime"
        Me.LabelPeriodOfTime.Size = New System.Drawing.Size(124, 13)
        Me.LabelPeriodOfTime.TabIndex = 15
        Me.LabelPeriodOfTime.Text = "Period of Time (Second):"
        '
        'LabelDistance
        '
        Me.LabelDistance.AutoSize = True
        Me.LabelDistance.Location = New System.Drawing.Point(399, 21)
        Me.LabelDistance.Name = "LabelDistance"
        Me.LabelDistance.Size = New System.Drawing.Size(88, 13)
        Me.LabelDistance.TabIndex = 17
        Me.LabelDistance.Text = "Distance (Meter):"
        '
        'RichTextBoxBlePointName
        '
        Me.RichTextBoxBlePointName.Location = New System.Drawing.Point(102, 18)
        Me.RichTextBoxBlePointName.Multiline = False
        Me.RichTextBoxBlePointName.Name = "RichTextBoxBlePointName"
        Me.RichTextBoxBlePointName.Size = New System.Drawing.Size(230, 21)
        Me.RichTextBoxBlePointName.TabIndex = 19
        Me.RichTextBoxBlePointName.Text = ""
        '
        'RichTextBoxPeriodOfTime
        '
        Me.RichTextBoxPeriodOfTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxPeriodOfTime.Location = New System.Drawing.Point(494, 57)
        Me.RichTextBoxPeriodOfTime.Multiline = False
        Me.RichTextBoxPeriodOfTime.Name = "RichTextBoxPeriodOfTime"
        Me.RichTextBoxPeriodOfTime.Size = New System.Drawing.Size(172, 21)
        Me.RichTextBoxPeriodOfTime.TabIndex = 20
        Me.RichTextBoxPeriodOfTime.Text = ""
        '
        'RichTextBoxDistance
        '
        Me.RichTextBoxDistance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxDistance.Location = New System.Drawing.Point(494, 18)
        Me.RichTextBoxDistance.Multiline = False
        Me.RichTextBoxDistance.Name = "RichTextBoxDistance"
        Me.RichTextBoxDistance.Size = New System.Drawing.Size(172, 21)
        Me.RichTextBoxDistance.TabIndex = 21
        Me.RichTextBoxDistance.Text = ""
        '
        'RichTextBoxComment
        '
        Me.RichTextBoxComment.Location = New System.Drawing.Point(102, 54)
        Me.RichTextBoxComment.Multiline = False
        Me.RichTextBoxComment.Name = "RichTextBoxComment"
        Me.RichTextBoxComment.ReadOnly = True
        Me.RichTextBoxComment.Size = New System.Drawing.Size(230, 21)
        Me.RichTextBoxComment.TabIndex = 22
        Me.RichTextBoxComment.Text = ""
        '
        'RichTextBoxPowerShellScript
        '
        Me.RichTextBoxPowerShellScript.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxPowerShellScript.Location = New System.Drawing.Point(217, 99)
        Me.RichTextBoxPowerShellScript.Multiline = False
        Me.RichTextBoxPowerShellScript.Name = "RichTextBoxPowerShellScript"
        Me.RichTextBoxPowerShellScript.Size = New System.Drawing.Size(259, 21)
        Me.RichTextBoxPowerShellScript.TabIndex = 23
        Me.RichTextBoxPowerShellScript.Text = ""
        '
        'FormBlePointAlter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 396)
        Me.Controls.Add(Me.RichTextBoxPowerShellScript)
        Me.Controls.Add(Me.RichTextBoxComment)
        Me.Controls.Add(Me.RichTextBoxDistance)
        Me.Controls.Add(Me.RichTextBoxPeriodOfTime)
        Me.Controls.Add(Me.RichTextBoxBlePointName)
        Me.Controls.Add(Me.LabelDistance)
        Me.Controls.Add(Me.LabelPeriodOfTime)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonRemoveBeacon)
        Me.Controls.Add(Me.ButtonEditBeacon)
        Me.Controls.Add(Me.ButtonAddNewBeacon)
        Me.Controls.Add(Me.ButtonAddBeacon)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ButtonRemovePowerShellScript)
        Me.Controls.Add(Me.ButtonEditPowerShellScript)
        Me.Controls.Add(Me.ButtonAddPowerShellScript)
        Me.Controls.Add(Me.LabelComment)
        Me.Controls.Add(Me.LabelBlePointName)
        Me.Name = "FormBlePointAlter"
        Me.Text = "Edit BlePoint"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelBlePointName As Label
    Friend WithEvents LabelComment As Label
    Friend WithEvents ButtonAddPowerShellScript As Button
    Friend WithEvents ButtonEditPowerShellScript As Button
    Friend WithEvents ButtonRemovePowerShellScript As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonAddBeacon As Button
    Friend WithEvents ButtonAddNewBeacon As Button
    Friend WithEvents ButtonEditBeacon As Button
    Friend WithEvents ButtonRemoveBeacon As Button
    Friend WithEvents ButtonSave As Button
    Friend WithEvents LabelPeriodOfTime As Label
    Friend WithEvents LabelDistance As Label
    Friend WithEvents RichTextBoxBlePointName As RichTextBox
    Friend WithEvents RichTextBoxPeriodOfTime As RichTextBox
    Friend WithEvents RichTextBoxDistance As RichTextBox
    Friend WithEvents RichTextBoxComment As RichTextBox
    Friend WithEvents RichTextBoxPowerShellScript As RichTextBox
End Class
