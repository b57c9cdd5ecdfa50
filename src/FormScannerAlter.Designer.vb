<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormScannerAlter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormScannerAlter))
        Me.LabelScannerName = New System.Windows.Forms.Label()
        Me.LabelScannerType = New System.Windows.Forms.Label()
        Me.LabelActivities = New System.Windows.Forms.Label()
        Me.DataGridViewActivities = New System.Windows.Forms.DataGridView()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonAddActivity = New System.Windows.Forms.Button()
        Me.ButtonRemoveActivity = New System.Windows.Forms.Button()
        Me.ButtonEditActivity = New System.Windows.Forms.Button()
        Me.ComboBoxScannerType = New System.Windows.Forms.ComboBox()
        Me.LabelComment = New System.Windows.Forms.Label()
        Me.CheckBoxActive = New System.Windows.Forms.CheckBox()
        Me.ButtonRS232Settings = New System.Windows.Forms.Button()
        Me.ButtonBLESettings = New System.Windows.Forms.Button()
        Me.ButtonAddNewActivity = New System.Windows.Forms.Button()
        Me.RichTextBoxScannerName = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxComment = New System.Windows.Forms.RichTextBox()
        Me.ButtonPandaSettings = New System.Windows.Forms.Button()
        Me.ButtonZebraSettings = New System.Windows.Forms.Button()
        CType(Me.DataGridViewActivities, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelScannerName
        '
        Me.LabelScannerName.AutoSize = True
        Me.LabelScannerName.Location = New System.Drawing.Point(12, 15)
        Me.LabelScannerName.Name = "LabelScannerName"
        Me.LabelScannerName.Size = New System.Drawing.Size(75, 13)
        Me.LabelScannerName.TabIndex = 0
        Me.LabelScannerName.Text = "Device Name:"
        '
        'LabelScannerType
        '
        Me.LabelScannerType.AutoSize = True
        Me.LabelScannerType.Location = New System.Drawing.Point(16, 53)
        Me.LabelScannerType.Name = "LabelScannerType"
        Me.LabelScannerType.Size = New System.Drawing.Size(71, 13)
        Me.LabelScannerType.TabIndex = 2
        Me.LabelScannerType.Text = "Device Type:"
        '
        'LabelActivities
        '
        Me.LabelActivities.AutoSize = True
        Me.LabelActivities.Location = New System.Drawing.Point(12, 79)
        Me.LabelActivities.Name = "LabelActivities"
        Me.LabelActivities.Size = New System.Drawing.Size(52, 13)
        Me.LabelActivities.TabIndex = 4
        Me.LabelActivities.Text = "Activities:"
        '
        'DataGridViewActivities
        '
        Me.DataGridViewActivities.AllowUserToAddRows = False
        Me.DataGridViewActivities.AllowUserToDeleteRows = False
        Me.DataGridViewActivities.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewActivities.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewActivities.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewActivities.Location = New System.Drawing.Point(12, 95)
        Me.DataGridViewActivities.MultiSelect = False
        Me.DataGridViewActivities.Name = "DataGridViewActivities"
        Me.DataGridViewActivities.ReadOnly = True
        Me.DataGridViewActivities.RowHeadersWidth = 62
        Me.DataGridViewActivities.Size = New System.Drawing.Size(665, 248)
        Me.DataGridViewActivities.TabIndex = 5
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(13, 361)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 6
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(602, 361)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 7
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonAddActivity
        '
        Me.ButtonAddActivity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddActivity.Location = New System.Drawing.Point(94, 361)
        Me.ButtonAddActivity.Name = "ButtonAddActivity"
        Me.ButtonAddActivity.Size = New System.Drawing.Size(102, 23)
        Me.ButtonAddActivity.TabIndex = 8
        Me.ButtonAddActivity.Text = "Add Activity"
        Me.ButtonAddActivity.UseVisualStyleBackColor = True
        '
        'ButtonRemoveActivity
        '
        Me.ButtonRemoveActivity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonRemoveActivity.Location = New System.Drawing.Point(426, 361)
        Me.ButtonRemoveActivity.Name = "ButtonRemoveActivity"
        Me.ButtonRemoveActivity.Size = New System.Drawing.Size(102, 23)
        Me.ButtonRemoveActivity.TabIndex = 9
        Me.ButtonRemoveActivity.Text = "Remove Activity"
        Me.ButtonRemoveActivity.UseVisualStyleBackColor = True
        '
        'ButtonEditActivity
        '
        Me.ButtonEditActivity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditActivity.Location = New System.Drawing.Point(318, 361)
        Me.ButtonEditActivity.Name = "ButtonEditActivity"
        Me.ButtonEditActivity.Size = New System.Drawing.Size(102, 23)
        Me.ButtonEditActivity.TabIndex = 10
        Me.ButtonEditActivity.Text = "Edit Activity"
        Me.ButtonEditActivity.UseVisualStyleBackColor = True
        '
        'ComboBoxScannerType
        '
        Me.ComboBoxScannerType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxScannerType.FormattingEnabled = True
        Me.ComboBoxScannerType.Location = New System.Drawing.Point(99, 50)
        Me.ComboBoxScannerType.Name = "ComboBoxScannerType"
        Me.ComboBoxScannerType.Size = New System.Drawing.Size(213, 21)
        Me.ComboBoxScannerType.TabIndex = 11
        '
        'LabelComment
        '
        Me.LabelComment.AutoSize = True
        Me.LabelComment.Location = New System.Drawing.Point(395, 15)
        Me.LabelComment.Name = "LabelComment"
        Me.LabelComment.Size = New System.Drawing.Size(54, 13)
        Me.LabelComment.TabIndex = 12
        Me.LabelComment.Text = "Comment:"
        '
        'CheckBoxActive
        '
        Me.CheckBoxActive.AutoSize = True
        Me.CheckBoxActive.Checked = True
        Me.CheckBoxActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxActive.Location = New System.Drawing.Point(338, 51)
        Me.CheckBoxActive.Name = "CheckBoxActive"
        Me.CheckBoxActive.Size = New System.Drawing.Size(56, 17)
        Me.CheckBoxActive.TabIndex = 19
        Me.CheckBoxActive.Text = "Active"
        Me.CheckBoxActive.UseVisualStyleBackColor = True
        '
        'ButtonRS232Settings
        '
        Me.ButtonRS232Settings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRS232Settings.Location = New System.Drawing.Point(455, 49)
        Me.ButtonRS232Settings.Name = "ButtonRS232Settings"
        Me.ButtonRS232Settings.Size = New System.Drawing.Size(222, 21)
        Me.ButtonRS232Settings.TabIndex = 20
        Me.ButtonRS232Settings.Text = "USB/RS232 Settings"
        Me.ButtonRS232Settings.UseVisualStyleBackColor = True
        '
        'ButtonBLESettings
        '
        Me.ButtonBLESettings.Location = New System.Drawing.Point(455, 49)
        Me.ButtonBLESettings.Name = "ButtonBLESettings"
        Me.ButtonBLESettings.Size = New System.Drawing.Size(222, 21)
        Me.ButtonBLESettings.TabIndex = 21
        Me.ButtonBLESettings.Text = "USB/BLE Settings"
        Me.ButtonBLESettings.UseVisualStyleBackColor = True
        '
        'ButtonAddNewActivity
        '
        Me.ButtonAddNewActivity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddNewActivity.Location = New System.Drawing.Point(202, 361)
        Me.ButtonAddNewActivity.Name = "ButtonAddNewActivity"
        Me.ButtonAddNewActivity.Size = New System.Drawing.Size(110, 23)
        Me.ButtonAddNewActivity.TabIndex = 22
        Me.ButtonAddNewActivity.Text = "Add new Activity"
        Me.ButtonAddNewActivity.UseVisualStyleBackColor = True
        '
        'RichTextBoxScannerName
        '
        Me.RichTextBoxScannerName.Location = New System.Drawing.Point(99, 12)
        Me.RichTextBoxScannerName.Multiline = False
        Me.RichTextBoxScannerName.Name = "RichTextBoxScannerName"
        Me.RichTextBoxScannerName.Size = New System.Drawing.Size(213, 20)
        Me.RichTextBoxScannerName.TabIndex = 23
        Me.RichTextBoxScannerName.Text = ""
        '
        'RichTextBoxComment
        '
        Me.RichTextBoxComment.Location = New System.Drawing.Point(455, 12)
        Me.RichTextBoxComment.Multiline = False
        Me.RichTextBoxComment.Name = "RichTextBoxComment"
        Me.RichTextBoxComment.ReadOnly = True
        Me.RichTextBoxComment.Size = New System.Drawing.Size(222, 20)
        Me.RichTextBoxComment.TabIndex = 24
        Me.RichTextBoxComment.Text = ""
        '
        'ButtonPandaSettings
        '
        Me.ButtonPandaSettings.Location = New System.Drawing.Point(455, 48)
        Me.ButtonPandaSettings.Name = "ButtonPandaSettings"
        Me.ButtonPandaSettings.Size = New System.Drawing.Size(222, 23)
        Me.ButtonPandaSettings.TabIndex = 25
        Me.ButtonPandaSettings.Text = "Panda Settings"
        Me.ButtonPandaSettings.UseVisualStyleBackColor = True
        '
        'ButtonZebraSettings
        '
        Me.ButtonZebraSettings.Location = New System.Drawing.Point(454, 47)
        Me.ButtonZebraSettings.Name = "ButtonZebraSettings"
        Me.ButtonZebraSettings.Size = New System.Drawing.Size(222, 23)
        Me.ButtonZebraSettings.TabIndex = 26
        Me.ButtonZebraSettings.Text = "Zebra Settings"
        Me.ButtonZebraSettings.UseVisualStyleBackColor = True
        '
        'FormScannerAlter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 396)
        Me.Controls.Add(Me.ButtonZebraSettings)
        Me.Controls.Add(Me.ButtonPandaSettings)
        Me.Controls.Add(Me.RichTextBoxComment)
        Me.Controls.Add(Me.RichTextBoxScannerName)
        Me.Controls.Add(Me.ButtonAddNewActivity)
        Me.Controls.Add(Me.ButtonBLESettings)
        Me.Controls.Add(Me.ButtonRS232Settings)
        Me.Controls.Add(Me.CheckBoxActive)
        Me.Controls.Add(Me.LabelComment)
        Me.Controls.Add(Me.ComboBoxScannerType)
        Me.Controls.Add(Me.ButtonEditActivity)
        Me.Controls.Add(Me.ButtonRemoveActivity)
        Me.Controls.Add(Me.ButtonAddActivity)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.DataGridViewActivities)
        Me.Controls.Add(Me.LabelActivities)
        Me.Controls.Add(Me.LabelScannerType)
        Me.Controls.Add(Me.LabelScannerName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormScannerAlter"
        Me.Text = "Edit Device"
        CType(Me.DataGridViewActivities, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelScannerName As Label
    Friend WithEvents LabelScannerType As Label
    Friend WithEvents LabelActivities As Label
    Friend WithEvents DataGridViewActivities As DataGridView
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonSave As Button
    Friend WithEvents ButtonAddActivity As Button
    Friend WithEvents ButtonRemoveActivity As Button
    Friend WithEvents ButtonEditActivity As Button
    Friend WithEvents ComboBoxScannerType As ComboBox
    Friend WithEvents LabelComment As Label
    Friend WithEvents CheckBoxActive As CheckBox
    Friend WithEvents ButtonRS232Settings As Button
    Friend WithEvents ButtonBLESettings As Button
    Friend WithEvents ButtonAddNewActivity As Button
    Friend WithEvents RichTextBoxScannerName As RichTextBox
    Friend WithEvents RichTextBoxComment As RichTextBox
    Friend WithEvents ButtonPandaSettings As Button
    Friend WithEvents ButtonZebraSettings As Button
End Class
