<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormProcessInput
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormProcessInput))
        Me.ButtonProcess = New System.Windows.Forms.Button()
        Me.LabelActiveScannerText = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.TextBoxInput = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxTime = New System.Windows.Forms.TextBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.LabelSoapServerText = New System.Windows.Forms.Label()
        Me.LabelSoapServerStatus = New System.Windows.Forms.Label()
        Me.ButtonStopSoapServer = New System.Windows.Forms.Button()
        Me.ButtonStartSoapServer = New System.Windows.Forms.Button()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.LabelPendingScansText = New System.Windows.Forms.Label()
        Me.LabelPendingScansStatus = New System.Windows.Forms.Label()
        Me.CheckBoxAutoFocus = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPipeToKeyboard = New System.Windows.Forms.CheckBox()
        Me.BackgroundWorkerWindowChanged = New System.ComponentModel.BackgroundWorker()
        Me.ButtonClean = New System.Windows.Forms.Button()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonProcess
        '
        Me.ButtonProcess.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonProcess.Image = My.Resources.Resources.play
        Me.ButtonProcess.Location = New System.Drawing.Point(269, 8)
        Me.ButtonProcess.Name = "ButtonProcess"
        Me.ButtonProcess.Size = New System.Drawing.Size(39, 39)
        Me.ButtonProcess.TabIndex = 1
        Me.ButtonProcess.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonProcess.UseVisualStyleBackColor = True
        '
        'LabelActiveScannerText
        '
        Me.LabelActiveScannerText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelActiveScannerText.AutoSize = True
        Me.LabelActiveScannerText.Location = New System.Drawing.Point(237, 315)
        Me.LabelActiveScannerText.Name = "LabelActiveScannerText"
        Me.LabelActiveScannerText.Size = New System.Drawing.Size(83, 13)
        Me.LabelActiveScannerText.TabIndex = 3
        Me.LabelActiveScannerText.Text = "Active Scanner:"
        Me.LabelActiveScannerText.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 339)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersWidth = 62
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(341, 191)
        Me.DataGridView1.TabIndex = 4
        '
        'TextBoxInput
        '
        Me.TextBoxInput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxInput.Location = New System.Drawing.Point(12, 18)
        Me.TextBoxInput.Name = "TextBoxInput"
        Me.TextBoxInput.Size = New System.Drawing.Size(251, 20)
        Me.TextBoxInput.TabIndex = 5
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(215, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Max. time diff (ms):"
        '
        'TextBoxTime
        '
        Me.TextBoxTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTime.Location = New System.Drawing.Point(313, 58)
        Me.TextBoxTime.Name = "TextBoxTime"
        Me.TextBoxTime.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxTime.TabIndex = 7
        Me.TextBoxTime.Text = "100"
        '
        'ListBox1
        '
        Me.ListBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(12, 90)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(341, 212)
        Me.ListBox1.TabIndex = 8
        '
        'LabelSoapServerText
        '
        Me.LabelSoapServerText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelSoapServerText.AutoSize = True
        Me.LabelSoapServerText.Location = New System.Drawing.Point(12, 545)
        Me.LabelSoapServerText.Name = "LabelSoapServerText"
        Me.LabelSoapServerText.Size = New System.Drawing.Size(66, 13)
        Me.LabelSoapServerText.TabIndex = 9
        Me.LabelSoapServerText.Text = "SoapServer:"
        '
        'LabelSoapServerStatus
        '
        Me.LabelSoapServerStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelSoapServerStatus.AutoSize = True
        Me.LabelSoapServerStatus.Location = New System.Drawing.Point(84, 545)
        Me.LabelSoapServerStatus.Name = "LabelSoapServerStatus"
        Me.LabelSoapServerStatus.Size = New System.Drawing.Size(22, 13)
        Me.LabelSoapServerStatus.TabIndex = 10
        Me.LabelSoapServerStatus.Text = "xxx"
        '
        'ButtonStopSoapServer
        '
        Me.ButtonStopSoapServer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonStopSoapServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonStopSoapServer.Location = New System.Drawing.Point(270, 541)
        Me.ButtonStopSoapServer.Name = "ButtonStopSoapServer"
        Me.ButtonStopSoapServer.Size = New System.Drawing.Size(83, 23)
        Me.ButtonStopSoapServer.TabIndex = 25
        Me.ButtonStopSoapServer.Text = "Stop SoapServer"
        Me.ButtonStopSoapServer.UseVisualStyleBackColor = True
        '
        'ButtonStartSoapServer
        '
        Me.ButtonStartSoapServer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonStartSoapServer.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonStartSoapServer.Location = New System.Drawing.Point(178, 541)
        Me.ButtonStartSoapServer.Name = "ButtonStartSoapServer"
        Me.ButtonStartSoapServer.Size = New System.Drawing.Size(85, 23)
        Me.ButtonStartSoapServer.TabIndex = 24
        Me.ButtonStartSoapServer.Text = "Start SoapServer"
        Me.ButtonStartSoapServer.UseVisualStyleBackColor = True
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'LabelPendingScansText
        '
        Me.LabelPendingScansText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelPendingScansText.AutoSize = True
        Me.LabelPendingScansText.Location = New System.Drawing.Point(12, 315)
        Me.LabelPendingScansText.Name = "LabelPendingScansText"
        Me.LabelPendingScansText.Size = New System.Drawing.Size(126, 13)
        Me.LabelPendingScansText.TabIndex = 26
        Me.LabelPendingScansText.Text = "Pending Scans (amount):"
        '
        'LabelPendingScansStatus
        '
        Me.LabelPendingScansStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelPendingScansStatus.AutoSize = True
        Me.LabelPendingScansStatus.Location = New System.Drawing.Point(153, 315)
        Me.LabelPendingScansStatus.Name = "LabelPendingScansStatus"
        Me.LabelPendingScansStatus.Size = New System.Drawing.Size(13, 13)
        Me.LabelPendingScansStatus.TabIndex = 27
        Me.LabelPendingScansStatus.Text = "0"
        '
        'CheckBoxAutoFocus
        '
        Me.CheckBoxAutoFocus.AutoSize = True
        Me.CheckBoxAutoFocus.Checked = True
        Me.CheckBoxAutoFocus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAutoFocus.Location = New System.Drawing.Point(127, 58)
        Me.CheckBoxAutoFocus.Name = "CheckBoxAutoFocus"
        Me.CheckBoxAutoFocus.Size = New System.Drawing.Size(87, 21)
        Me.CheckBoxAutoFocus.TabIndex = 28
        Me.CheckBoxAutoFocus.Text = "Auto-Focus"
        Me.CheckBoxAutoFocus.UseVisualStyleBackColor = True
        '
        'CheckBoxPipeToKeyboard
        '
        Me.CheckBoxPipeToKeyboard.AutoSize = True
        Me.CheckBoxPipeToKeyboard.Location = New System.Drawing.Point(12, 58)
        Me.CheckBoxPipeToKeyboard.Name = "CheckBoxPipeToKeyboard"
        Me.CheckBoxPipeToKeyboard.Size = New System.Drawing.Size(114, 21)
        Me.CheckBoxPipeToKeyboard.TabIndex = 29
        Me.CheckBoxPipeToKeyboard.Text = "Pipe to Keyboard"
        Me.CheckBoxPipeToKeyboard.UseVisualStyleBackColor = True
        '
        'BackgroundWorkerWindowChanged
        '
        '
        'ButtonClean
        '
        Me.ButtonClean.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClean.Image = My.Resources.Resources.delete
        Me.ButtonClean.Location = New System.Drawing.Point(314, 8)
        Me.ButtonClean.Name = "ButtonClean"
        Me.ButtonClean.Size = New System.Drawing.Size(39, 39)
        Me.ButtonClean.TabIndex = 30
        Me.ButtonClean.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonClean.UseVisualStyleBackColor = True
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        '
        'FormProcessInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(365, 576)
        Me.Controls.Add(Me.ButtonClean)
        Me.Controls.Add(Me.CheckBoxPipeToKeyboard)
        Me.Controls.Add(Me.CheckBoxAutoFocus)
        Me.Controls.Add(Me.LabelPendingScansStatus)
        Me.Controls.Add(Me.LabelPendingScansText)
        Me.Controls.Add(Me.ButtonStopSoapServer)
        Me.Controls.Add(Me.ButtonStartSoapServer)
        Me.Controls.Add(Me.LabelSoapServerStatus)
        Me.Controls.Add(Me.LabelSoapServerText)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.TextBoxTime)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxInput)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.LabelActiveScannerText)
        Me.Controls.Add(Me.ButtonProcess)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FormProcessInput"
        Me.Text = "??? scanTX Input Capture  "
        Me.TopMost = True
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonProcess As Button
    Friend WithEvents LabelActiveScannerText As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents TextBoxInput As TextBox
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBoxTime As TextBox
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents LabelSoapServerText As Label
    Friend WithEvents LabelSoapServerStatus As Label
    Friend WithEvents ButtonStopSoapServer As Button
    Friend WithEvents ButtonStartSoapServer As Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents LabelPendingScansText As Label
    Friend WithEvents LabelPendingScansStatus As Label
    Friend WithEvents CheckBoxAutoFocus As CheckBox
    Friend WithEvents CheckBoxPipeToKeyboard As CheckBox
    Friend WithEvents BackgroundWorkerWindowChanged As System.ComponentModel.BackgroundWorker
    Friend WithEvents ButtonClean As Button
    Friend WithEvents Timer2 As Timer
End Class
