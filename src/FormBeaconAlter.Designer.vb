<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormBeaconAlter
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
        Me.components = New System.ComponentModel.Container()
        Me.LabelBeaconName = New System.Windows.Forms.Label()
        Me.LabelCompanyID = New System.Windows.Forms.Label()
        Me.LabelMinRssi = New System.Windows.Forms.Label()
        Me.LabelDistance = New System.Windows.Forms.Label()
        Me.LabelUUID = New System.Windows.Forms.Label()
        Me.LabelMajor = New System.Windows.Forms.Label()
        Me.LabelMinor = New System.Windows.Forms.Label()
        Me.LabelComment = New System.Windows.Forms.Label()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.LabelTxPower = New System.Windows.Forms.Label()
        Me.DataGridViewBeacons = New System.Windows.Forms.DataGridView()
        Me.ButtonSelect = New System.Windows.Forms.Button()
        Me.ButtonRescan = New System.Windows.Forms.Button()
        Me.LabelScannedBeacons = New System.Windows.Forms.Label()
        Me.RichTextBoxBeaconName = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxUUID = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxMinor = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxMajor = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxCompanyID = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxDistance = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxTxPower = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxMinRssi = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxComment = New System.Windows.Forms.RichTextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.DataGridViewBeacons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelBeaconName
        '
        Me.LabelBeaconName.AutoSize = True
        Me.LabelBeaconName.Location = New System.Drawing.Point(9, 21)
        Me.LabelBeaconName.Name = "LabelBeaconName"
        Me.LabelBeaconName.Size = New System.Drawing.Size(78, 13)
        Me.LabelBeaconName.TabIndex = 0
        Me.LabelBeaconName.Text = "Beacon Name:"
        '
        'LabelCompanyID
        '
        Me.LabelCompanyID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelCompanyID.AutoSize = True
        Me.LabelCompanyID.Location = New System.Drawing.Point(377, 21)
        Me.LabelCompanyID.Name = "LabelCompanyID"
        Me.LabelCompanyID.Size = New System.Drawing.Size(68, 13)
        Me.LabelCompanyID.TabIndex = 2
        Me.LabelCompanyID.Text = "Company ID:"
        '
        'LabelMinRssi
        '
        Me.LabelMinRssi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMinRssi.AutoSize = True
        Me.LabelMinRssi.Location = New System.Drawing.Point(365, 145)
        Me.LabelMinRssi.Name = "LabelMinRssi"
        Me.LabelMinRssi.Size = New System.Drawing.Size(80, 13)
        Me.LabelMinRssi.TabIndex = 4
        Me.LabelMinRssi.Text = "Min Rssi (dBm):"
        '
        'LabelDistance
        '
        Me.LabelDistance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelDistance.AutoSize = True
        Me.LabelDistance.Location = New System.Drawing.Point(357, 60)
        Me.LabelDistance.Name = "LabelDistance"
        Me.LabelDistance.Size = New System.Drawing.Size(88, 13)
        Me.LabelDistance.TabIndex = 6
        Me.LabelDistance.Text = "Distance (Meter):"
        '
        'LabelUUID
        '
        Me.LabelUUID.AutoEllipsis = True
        Me.LabelUUID.AutoSize = True
        Me.LabelUUID.Location = New System.Drawing.Point(50, 60)
        Me.LabelUUID.Name = "LabelUUID"
        Me.LabelUUID.Size = New System.Drawing.Size(37, 13)
        Me.LabelUUID.TabIndex = 8
        Me.LabelUUID.Text = "UUID:"
        '
        'LabelMajor
        '
        Me.LabelMajor.AutoEllipsis = True
        Me.LabelMajor.AutoSize = True
        Me.LabelMajor.Location = New System.Drawing.Point(51, 145)
        Me.LabelMajor.Name = "LabelMajor"
        Me.LabelMajor.Size = New System.Drawing.Size(36, 13)
        Me.LabelMajor.TabIndex = 10
        Me.LabelMajor.Text = "Major:"
        '
        'LabelMinor
        '
        Me.LabelMinor.AutoEllipsis = True
        Me.LabelMinor.AutoSize = True
        Me.LabelMinor.Location = New System.Drawing.Point(51, 102)
        Me.LabelMinor.Name = "LabelMinor"
        Me.LabelMinor.Size = New System.Drawing.Size(36, 13)
        Me.LabelMinor.TabIndex = 12
        Me.LabelMinor.Text = "Minor:"
        '
        'LabelComment
        '
        Me.LabelComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelComment.AutoEllipsis = True
        Me.LabelComment.AutoSize = True
        Me.LabelComment.Location = New System.Drawing.Point(391, 183)
        Me.LabelComment.Name = "LabelComment"
        Me.LabelComment.Size = New System.Drawing.Size(54, 13)
        Me.LabelComment.TabIndex = 14
        Me.LabelComment.Text = "Comment:"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(12, 366)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 16
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(602, 366)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 17
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'LabelTxPower
        '
        Me.LabelTxPower.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTxPower.AutoSize = True
        Me.LabelTxPower.Location = New System.Drawing.Point(393, 102)
        Me.LabelTxPower.Name = "LabelTxPower"
        Me.LabelTxPower.Size = New System.Drawing.Size(52, 13)
        Me.LabelTxPower.TabIndex = 18
        Me.LabelTxPower.Text = "TxPower:"
        '
        'DataGridViewBeacons
        '
        Me.DataGridViewBeacons.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewBeacons.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewBeacons.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBeacons.Location = New System.Drawing.Point(12, 217)
        Me.DataGridViewBeacons.Name = "DataGridViewBeacons"
        Me.DataGridViewBeacons.Size = New System.Drawing.Size(665, 140)
        Me.DataGridViewBeacons.TabIndex = 21
        '
        'ButtonSelect
        '
        Me.ButtonSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelect.Location = New System.Drawing.Point(247, 366)
        Me.ButtonSelect.Name = "ButtonSelect"
        Me.ButtonSelect.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSelect.TabIndex = 22
        Me.ButtonSelect.Text = "Select"
        Me.ButtonSelect.UseVisualStyleBackColor = True
        '
        'ButtonRescan
        '
        Me.ButtonRescan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonRescan.Location = New System.Drawing.Point(128, 366)
        Me.ButtonRescan.Name = "ButtonRescan"
        Me.ButtonRescan.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRescan.TabIndex = 23
        Me.ButtonRescan.Text = "Rescan"
        Me.ButtonRescan.UseVisualStyleBackColor = True
        '
        'LabelScannedBeacons
        '
        Me.LabelScannedBeacons.AutoSize = True
        Me.LabelScannedBeacons.Location = New System.Drawing.Point(50, 183)
        Me.LabelScannedBeacons.Name = "LabelScannedBeacons"
        Me.LabelScannedBeacons.Size = New System.Drawing.Size(98, 13)
        Me.LabelScannedBeacons.TabIndex = 24
        Me.LabelScannedBeacons.Text = "Scanned Beacons:"
        '
        'RichTextBoxBeaconName
        '
        Me.RichTextBoxBeaconName.Location = New System.Drawing.Point(93, 18)
        Me.RichTextBoxBeaconName.Multiline = False
        Me.RichTextBoxBeaconName.Name = "RichTextBoxBeaconName"
        Me.RichTextBoxBeaconName.Size = New System.Drawing.Size(235, 20)
        Me.RichTextBoxBeaconName.TabIndex = 25
        Me.RichTextBoxBeaconName.Text = ""
        '
        'RichTextBoxUUID
        '
        Me.RichTextBoxUUID.Location = New System.Drawing.Point(93, 57)
        Me.RichTextBoxUUID.Multiline = False
        Me.RichTextBoxUUID.Name = "RichTextBoxUUID"
        Me.RichTextBoxUUID.Size = New System.Drawing.Size(235, 20)
        Me.RichTextBoxUUID.TabIndex = 26
        Me.RichTextBoxUUID.Text = ""
        '
        'RichTextBoxMinor
        '
        Me.RichTextBoxMinor.Location = New System.Drawing.Point(93, 99)
        Me.RichTextBoxMinor.Multiline = False
        Me.RichTextBoxMinor.Name = "RichTextBoxMinor"
        Me.RichTextBoxMinor.Size = New System.Drawing.Size(235, 20)
        Me.RichTextBoxMinor.TabIndex = 27
        Me.RichTextBoxMinor.Text = ""
        '
        'RichTextBoxMajor
        '
        Me.RichTextBoxMajor.Location = New System.Drawing.Point(93, 142)
        Me.RichTextBoxMajor.Multiline = False
        Me.RichTextBoxMajor.Name = "RichTextBoxMajor"
        Me.RichTextBoxMajor.Size = New System.Drawing.Size(235, 20)
        Me.RichTextBoxMajor.TabIndex = 28
        Me.RichTextBoxMajor.Text = ""
        '
        'RichTextBoxCompanyID
        '
        Me.RichTextBoxCompanyID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxCompanyID.Location = New System.Drawing.Point(451, 18)
        Me.RichTextBoxCompanyID.Multiline = False
        Me.RichTextBoxCompanyID.Name = "RichTextBoxCompanyID"
        Me.RichTextBoxCompanyID.Size = New System.Drawing.Size(226, 20)
        Me.RichTextBoxCompanyID.TabIndex = 29
        Me.RichTextBoxCompanyID.Text = ""
        '
        'RichTextBoxDistance
        '
        Me.RichTextBoxDistance.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxDistance.Location = New System.Drawing.Point(451, 57)
        Me.RichTextBoxDistance.Multiline = False
        Me.RichTextBoxDistance.Name = "RichTextBoxDistance"
        Me.RichTextBoxDistance.Size = New System.Drawing.Size(226, 20)
        Me.RichTextBoxDistance.TabIndex = 30
        Me.RichTextBoxDistance.Text = ""
        '
        'RichTextBoxTxPower
        '
        Me.RichTextBoxTxPower.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxTxPower.Location = New System.Drawing.Point(451, 99)
        Me.RichTextBoxTxPower.Multiline = False
        Me.RichTextBoxTxPower.Name = "RichTextBoxTxPower"
        Me.RichTextBoxTxPower.Size = New System.Drawing.Size(226, 20)
        Me.RichTextBoxTxPower.TabIndex = 31
        Me.RichTextBoxTxPower.Text = ""
        '
        'RichTextBoxMinRssi
        '
        Me.RichTextBoxMinRssi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxMinRssi.Location = New System.Drawing.Point(451, 142)
        Me.RichTextBoxMinRssi.Multiline = False
        Me.RichTextBoxMinRssi.Name = "RichTextBoxMinRssi"
        Me.RichTextBoxMinRssi.Size = New System.Drawing.Size(226, 20)
        Me.RichTextBoxMinRssi.TabIndex = 32
        Me.RichTextBoxMinRssi.Text = ""
        '
        'RichTextBoxComment
        '
        Me.RichTextBoxComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxComment.Location = New System.Drawing.Point(451, 180)
        Me.RichTextBoxComment.Multiline = False
        Me.RichTextBoxComment.Name = "RichTextBoxComment"
        Me.RichTextBoxComment.ReadOnly = True
        Me.RichTextBoxComment.Size = New System.Drawing.Size(226, 20)
        Me.RichTextBoxComment.TabIndex = 33
        Me.RichTextBoxComment.Text = ""
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(225, 269)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(228, 23)
        Me.ProgressBar1.TabIndex = 34
        '
        'Timer1
        '
        Me.Timer1.Interval = 150
        '
        'FormBeaconAlter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 396)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.RichTextBoxComment)
        Me.Controls.Add(Me.RichTextBoxMinRssi)
        Me.Controls.Add(Me.RichTextBoxTxPower)
        Me.Controls.Add(Me.RichTextBoxDistance)
        Me.Controls.Add(Me.RichTextBoxCompanyID)
        Me.Controls.Add(Me.RichTextBoxMajor)
        Me.Controls.Add(Me.RichTextBoxMinor)
        Me.Controls.Add(Me.RichTextBoxUUID)
        Me.Controls.Add(Me.RichTextBoxBeaconName)
        Me.Controls.Add(Me.LabelScannedBeacons)
        Me.Controls.Add(Me.ButtonRescan)
        Me.Controls.Add(Me.ButtonSelect)
        Me.Controls.Add(Me.DataGridViewBeacons)
        Me.Controls.Add(Me.LabelTxPower)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.LabelComment)
        Me.Controls.Add(Me.LabelMinor)
        Me.Controls.Add(Me.LabelMajor)
        Me.Controls.Add(Me.LabelUUID)
        Me.Controls.Add(Me.LabelDistance)
        Me.Controls.Add(Me.LabelMinRssi)
        Me.Controls.Add(Me.LabelCompanyID)
        Me.Controls.Add(Me.LabelBeaconName)
        Me.Name = "FormBeaconAlter"
        Me.Text = "Edit Beacon"
        CType(Me.DataGridViewBeacons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelBeaconName As Label
    Friend WithEvents LabelCompanyID As Label
    Friend WithEvents LabelMinRssi As Label
    Friend WithEvents LabelDistance As Label
    Friend WithEvents LabelUUID As Label
    Friend WithEvents LabelMajor As Label
    Friend WithEvents LabelMinor As Label
    Friend WithEvents LabelComment As Label
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonSave As Button
    Friend WithEvents LabelTxPower As Label
    Friend WithEvents DataGridViewBeacons As DataGridView
    Friend WithEvents ButtonSelect As Button
    Friend WithEvents ButtonRescan As Button
    Friend WithEvents LabelScannedBeacons As Label
    Friend WithEvents RichTextBoxBeaconName As RichTextBox
    Friend WithEvents RichTextBoxUUID As RichTextBox
    Friend WithEvents RichTextBoxMinor As RichTextBox
    Friend WithEvents RichTextBoxMajor As RichTextBox
    Friend WithEvents RichTextBoxCompanyID As RichTextBox
    Friend WithEvents RichTextBoxDistance As RichTextBox
    Friend WithEvents RichTextBoxTxPower As RichTextBox
    Friend WithEvents RichTextBoxMinRssi As RichTextBox
    Friend WithEvents RichTextBoxComment As RichTextBox
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents Timer1 As Timer
End Class
