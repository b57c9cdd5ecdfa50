<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBLESettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormBLESettings))
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.LabelCompanyID = New System.Windows.Forms.Label()
        Me.LabelRSSI = New System.Windows.Forms.Label()
        Me.LabelClearTime = New System.Windows.Forms.Label()
        Me.ButtonTestBleScanner = New System.Windows.Forms.Button()
        Me.DataGridViewBeacons = New System.Windows.Forms.DataGridView()
        Me.TextBoxCompanyID = New System.Windows.Forms.TextBox()
        Me.TextBoxMinRssi = New System.Windows.Forms.TextBox()
        Me.TextBoxClearTime = New System.Windows.Forms.TextBox()
        Me.LabelCompynyIDNumber = New System.Windows.Forms.Label()
        Me.LabelMinRssiDbm = New System.Windows.Forms.Label()
        Me.LabelClearTimeSecond = New System.Windows.Forms.Label()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.DataGridViewBeacons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(12, 361)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(74, 23)
        Me.ButtonCancel.TabIndex = 0
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LabelCompanyID
        '
        Me.LabelCompanyID.AutoSize = True
        Me.LabelCompanyID.Location = New System.Drawing.Point(12, 24)
        Me.LabelCompanyID.Name = "LabelCompanyID"
        Me.LabelCompanyID.Size = New System.Drawing.Size(68, 13)
        Me.LabelCompanyID.TabIndex = 2
        Me.LabelCompanyID.Text = "Company ID:"
        '
        'LabelRSSI
        '
        Me.LabelRSSI.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelRSSI.AutoSize = True
        Me.LabelRSSI.Location = New System.Drawing.Point(442, 64)
        Me.LabelRSSI.Name = "LabelRSSI"
        Me.LabelRSSI.Size = New System.Drawing.Size(55, 13)
        Me.LabelRSSI.TabIndex = 4
        Me.LabelRSSI.Text = "Min RSSI:"
        '
        'LabelClearTime
        '
        Me.LabelClearTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelClearTime.AutoSize = True
        Me.LabelClearTime.Location = New System.Drawing.Point(361, 24)
        Me.LabelClearTime.Name = "LabelClearTime"
        Me.LabelClearTime.Size = New System.Drawing.Size(136, 13)
        Me.LabelClearTime.TabIndex = 7
        Me.LabelClearTime.Text = "Remove old Beacons after:"
        '
        'ButtonTestBleScanner
        '
        Me.ButtonTestBleScanner.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonTestBleScanner.Location = New System.Drawing.Point(299, 361)
        Me.ButtonTestBleScanner.Name = "ButtonTestBleScanner"
        Me.ButtonTestBleScanner.Size = New System.Drawing.Size(74, 23)
        Me.ButtonTestBleScanner.TabIndex = 13
        Me.ButtonTestBleScanner.Text = "Test"
        Me.ButtonTestBleScanner.UseVisualStyleBackColor = True
        '
        'DataGridViewBeacons
        '
        Me.DataGridViewBeacons.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewBeacons.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewBeacons.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBeacons.Location = New System.Drawing.Point(12, 106)
        Me.DataGridViewBeacons.Name = "DataGridViewBeacons"
        Me.DataGridViewBeacons.Size = New System.Drawing.Size(665, 239)
        Me.DataGridViewBeacons.TabIndex = 15
        '
        'TextBoxCompanyID
        '
        Me.TextBoxCompanyID.Location = New System.Drawing.Point(86, 21)
        Me.TextBoxCompanyID.Name = "TextBoxCompanyID"
        Me.TextBoxCompanyID.Size = New System.Drawing.Size(124, 20)
        Me.TextBoxCompanyID.TabIndex = 16
        '
        'TextBoxMinRssi
        '
        Me.TextBoxMinRssi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxMinRssi.Location = New System.Drawing.Point(503, 61)
        Me.TextBoxMinRssi.Name = "TextBoxMinRssi"
        Me.TextBoxMinRssi.Size = New System.Drawing.Size(124, 20)
        Me.TextBoxMinRssi.TabIndex = 17
        '
        'TextBoxClearTime
        '
        Me.TextBoxClearTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxClearTime.Location = New System.Drawing.Point(503, 21)
        Me.TextBoxClearTime.Name = "TextBoxClearTime"
        Me.TextBoxClearTime.Size = New System.Drawing.Size(124, 20)
        Me.TextBoxClearTime.TabIndex = 20
        '
        'LabelCompynyIDNumber
        '
        Me.LabelCompynyIDNumber.AutoSize = True
        Me.LabelCompynyIDNumber.Location = New System.Drawing.Point(216, 24)
        Me.LabelCompynyIDNumber.Name = "LabelCompynyIDNumber"
        Me.LabelCompynyIDNumber.Size = New System.Drawing.Size(44, 13)
        Me.LabelCompynyIDNumber.TabIndex = 21
        Me.LabelCompynyIDNumber.Text = "Number"
        '
        'LabelMinRssiDbm
        '
        Me.LabelMinRssiDbm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMinRssiDbm.AutoSize = True
        Me.LabelMinRssiDbm.Location = New System.Drawing.Point(633, 64)
        Me.LabelMinRssiDbm.Name = "LabelMinRssiDbm"
        Me.LabelMinRssiDbm.Size = New System.Drawing.Size(28, 13)
        Me.LabelMinRssiDbm.TabIndex = 22
        Me.LabelMinRssiDbm.Text = "dBm"
        '
        'LabelClearTimeSecond
        '
        Me.LabelClearTimeSecond.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelClearTimeSecond.AutoSize = True
        Me.LabelClearTimeSecond.Location = New System.Drawing.Point(633, 24)
        Me.LabelClearTimeSecond.Name = "LabelClearTimeSecond"
        Me.LabelClearTimeSecond.Size = New System.Drawing.Size(44, 13)
        Me.LabelClearTimeSecond.TabIndex = 25
        Me.LabelClearTimeSecond.Text = "Second"
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(602, 361)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 26
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Scanned Beacons:"
        '
        'FormBLESettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 396)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.LabelClearTimeSecond)
        Me.Controls.Add(Me.LabelMinRssiDbm)
        Me.Controls.Add(Me.LabelCompynyIDNumber)
        Me.Controls.Add(Me.TextBoxClearTime)
        Me.Controls.Add(Me.TextBoxMinRssi)
        Me.Controls.Add(Me.TextBoxCompanyID)
        Me.Controls.Add(Me.DataGridViewBeacons)
        Me.Controls.Add(Me.ButtonTestBleScanner)
        Me.Controls.Add(Me.LabelClearTime)
        Me.Controls.Add(Me.LabelRSSI)
        Me.Controls.Add(Me.LabelCompanyID)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormBLESettings"
        Me.Text = "USB/BLE Settings"
        CType(Me.DataGridViewBeacons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents LabelCompanyID As Label
    Friend WithEvents LabelRSSI As Label
    Friend WithEvents LabelClearTime As Label
    Friend WithEvents ButtonTestBleScanner As Button
    Friend WithEvents DataGridViewBeacons As DataGridView
    Friend WithEvents TextBoxCompanyID As TextBox
    Friend WithEvents TextBoxMinRssi As TextBox
    Friend WithEvents TextBoxClearTime As TextBox
    Friend WithEvents LabelCompynyIDNumber As Label
    Friend WithEvents LabelMinRssiDbm As Label
    Friend WithEvents LabelClearTimeSecond As Label
    Friend WithEvents ButtonSave As Button
    Friend WithEvents Label1 As Label
End Class
