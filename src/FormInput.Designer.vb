<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormInput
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormInput))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TextBoxTime = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBoxAutoFocus = New System.Windows.Forms.CheckBox()
        Me.CheckBoxPipeToKeyboard = New System.Windows.Forms.CheckBox()
        Me.ButtonClean = New System.Windows.Forms.Button()
        Me.ButtonProcess = New System.Windows.Forms.Button()
        Me.TextBoxInput = New System.Windows.Forms.TextBox()
        Me.ButtonStopSoapServer = New System.Windows.Forms.Button()
        Me.ButtonStartSoapServer = New System.Windows.Forms.Button()
        Me.LabelSoapServerStatus = New System.Windows.Forms.Label()
        Me.LabelSoapServerText = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.LabelActiveScannerText = New System.Windows.Forms.Label()
        Me.LabelPendingScansStatus = New System.Windows.Forms.Label()
        Me.LabelPendingScansText = New System.Windows.Forms.Label()
        Me.ListBoxMessages = New System.Windows.Forms.ListBox()
        Me.GroupBoxWebBrowser = New System.Windows.Forms.GroupBox()
        Me.GroupBoxEngine = New System.Windows.Forms.GroupBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.PanelWebBrowser = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonSettings = New System.Windows.Forms.Button()
        Me.ButtonStop = New System.Windows.Forms.Button()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.ButtonEnter = New System.Windows.Forms.Button()
        Me.TextBoxUrl = New System.Windows.Forms.TextBox()
        Me.ButtonHome = New System.Windows.Forms.Button()
        Me.ButtonForward = New System.Windows.Forms.Button()
        Me.ButtonBack = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerWindowChanged = New System.ComponentModel.BackgroundWorker()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.SplitContainer1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SplitContainer1.Panel1.SuspendLayout
        Me.SplitContainer1.Panel2.SuspendLayout
        Me.SplitContainer1.SuspendLayout
        CType(Me.SplitContainer2,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SplitContainer2.Panel1.SuspendLayout
        Me.SplitContainer2.Panel2.SuspendLayout
        Me.SplitContainer2.SuspendLayout
        CType(Me.DataGridView1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.GroupBoxWebBrowser.SuspendLayout
        Me.GroupBoxEngine.SuspendLayout
        Me.PanelWebBrowser.SuspendLayout
        Me.SuspendLayout
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBoxWebBrowser)
        Me.SplitContainer1.Size = New System.Drawing.Size(1175, 690)
        Me.SplitContainer1.SplitterDistance = 400
        Me.SplitContainer1.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBoxTime)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.CheckBoxAutoFocus)
        Me.SplitContainer2.Panel1.Controls.Add(Me.CheckBoxPipeToKeyboard)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ButtonClean)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ButtonProcess)
        Me.SplitContainer2.Panel1.Controls.Add(Me.TextBoxInput)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.ButtonStopSoapServer)
        Me.SplitContainer2.Panel2.Controls.Add(Me.ButtonStartSoapServer)
        Me.SplitContainer2.Panel2.Controls.Add(Me.LabelSoapServerStatus)
        Me.SplitContainer2.Panel2.Controls.Add(Me.LabelSoapServerText)
        Me.SplitContainer2.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer2.Panel2.Controls.Add(Me.LabelActiveScannerText)
        Me.SplitContainer2.Panel2.Controls.Add(Me.LabelPendingScansStatus)
        Me.SplitContainer2.Panel2.Controls.Add(Me.LabelPendingScansText)
        Me.SplitContainer2.Panel2.Controls.Add(Me.ListBoxMessages)
        Me.SplitContainer2.Size = New System.Drawing.Size(400, 690)
        Me.SplitContainer2.SplitterDistance = 93
        Me.SplitContainer2.TabIndex = 0
        '
        'TextBoxTime
        '
        Me.TextBoxTime.Location = New System.Drawing.Point(345, 71)
        Me.TextBoxTime.Name = "TextBoxTime"
        Me.TextBoxTime.Size = New System.Drawing.Size(39, 20)
        Me.TextBoxTime.TabIndex = 7
        Me.TextBoxTime.Text = "100"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(234, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Max. time diff in (ms):"
        '
        'CheckBoxAutoFocus
        '
        Me.CheckBoxAutoFocus.AutoSize = true
        Me.CheckBoxAutoFocus.Checked = true
        Me.CheckBoxAutoFocus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAutoFocus.Location = New System.Drawing.Point(136, 73)
        Me.CheckBoxAutoFocus.Name = "CheckBoxAutoFocus"
        Me.CheckBoxAutoFocus.Size = New System.Drawing.Size(80, 17)
        Me.CheckBoxAutoFocus.TabIndex = 5
        Me.CheckBoxAutoFocus.Text = "Auto-Focus"
        Me.CheckBoxAutoFocus.UseVisualStyleBackColor = true
        '
        'CheckBoxPipeToKeyboard
        '
        Me.CheckBoxPipeToKeyboard.AutoSize = true
        Me.CheckBoxPipeToKeyboard.Location = New System.Drawing.Point(15, 72)
        Me.CheckBoxPipeToKeyboard.Name = "CheckBoxPipeToKeyboard"
        Me.CheckBoxPipeToKeyboard.Size = New System.Drawing.Size(107, 17)
        Me.CheckBoxPipeToKeyboard.TabIndex = 4
        Me.CheckBoxPipeToKeyboard.Text = "Pipe to Keyboard"
        Me.CheckBoxPipeToKeyboard.UseVisualStyleBackColor = true
        '
        'ButtonClean
        '
        Me.ButtonClean.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ButtonClean.Image = My.Resources.Resources.delete
        Me.ButtonClean.Location = New System.Drawing.Point(216, 22)
        Me.ButtonClean.Name = "ButtonClean"
        Me.ButtonClean.Size = New System.Drawing.Size(39, 39)
        Me.ButtonClean.TabIndex = 3
        Me.ButtonClean.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonClean.UseVisualStyleBackColor = true
        '
        'ButtonProcess
        '
        Me.ButtonProcess.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ButtonProcess.Image = My.Resources.Resources.play
        Me.ButtonProcess.Location = New System.Drawing.Point(170, 22)
        Me.ButtonProcess.Name = "ButtonProcess"
        Me.ButtonProcess.Size = New System.Drawing.Size(39, 39)
        Me.ButtonProcess.TabIndex = 2
        Me.ButtonProcess.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonProcess.UseVisualStyleBackColor = true
        '
        'TextBoxInput
        '
        Me.TextBoxInput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.TextBoxInput.Location = New System.Drawing.Point(12, 32)
        Me.TextBoxInput.Name = "TextBoxInput"
        Me.TextBoxInput.Size = New System.Drawing.Size(142, 20)
        Me.TextBoxInput.TabIndex = 1
        '
        'ButtonStopSoapServer
        '
        Me.ButtonStopSoapServer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ButtonStopSoapServer.Location = New System.Drawing.Point(148, 323)
        Me.ButtonStopSoapServer.Name = "ButtonStopSoapServer"
        Me.ButtonStopSoapServer.Size = New System.Drawing.Size(106, 23)
        Me.ButtonStopSoapServer.TabIndex = 0
        Me.ButtonStopSoapServer.Text = "Stop SoapServer"
        Me.ButtonStopSoapServer.UseVisualStyleBackColor = true
        '
        'ButtonStartSoapServer
        '
        Me.ButtonStartSoapServer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ButtonStartSoapServer.Location = New System.Drawing.Point(148, 323)
        Me.ButtonStartSoapServer.Name = "ButtonStartSoapServer"
        Me.ButtonStartSoapServer.Size = New System.Drawing.Size(106, 23)
        Me.ButtonStartSoapServer.TabIndex = 7
        Me.ButtonStartSoapServer.Text = "Start SoapServer"
        Me.ButtonStartSoapServer.UseVisualStyleBackColor = true
        '
        'LabelSoapServerStatus
        '
        Me.LabelSoapServerStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.LabelSoapServerStatus.AutoSize = true
        Me.LabelSoapServerStatus.Location = New System.Drawing.Point(84, 329)
        Me.LabelSoapServerStatus.Name = "LabelSoapServerStatus"
        Me.LabelSoapServerStatus.Size = New System.Drawing.Size(22, 13)
        Me.LabelSoapServerStatus.TabIndex = 6
        Me.LabelSoapServerStatus.Text = "xxx"
        '
        'LabelSoapServerText
        '
        Me.LabelSoapServerText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.LabelSoapServerText.AutoSize = true
        Me.LabelSoapServerText.Location = New System.Drawing.Point(12, 329)
        Me.LabelSoapServerText.Name = "LabelSoapServerText"
        Me.LabelSoapServerText.Size = New System.Drawing.Size(66, 13)
        Me.LabelSoapServerText.TabIndex = 5
        Me.LabelSoapServerText.Text = "SoapServer:"
        '
        'DataGridView1
        '
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 179)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 62
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(242, 118)
        Me.DataGridView1.TabIndex = 4
        '
        'LabelActiveScannerText
        '
        Me.LabelActiveScannerText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.LabelActiveScannerText.AutoSize = true
        Me.LabelActiveScannerText.Location = New System.Drawing.Point(256, 149)
        Me.LabelActiveScannerText.Name = "LabelActiveScannerText"
        Me.LabelActiveScannerText.Size = New System.Drawing.Size(83, 13)
        Me.LabelActiveScannerText.TabIndex = 1
        Me.LabelActiveScannerText.Text = "Active Scanner:"
        '
        'LabelPendingScansStatus
        '
        Me.LabelPendingScansStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.LabelPendingScansStatus.AutoSize = true
        Me.LabelPendingScansStatus.Location = New System.Drawing.Point(144, 149)
        Me.LabelPendingScansStatus.Name = "LabelPendingScansStatus"
        Me.LabelPendingScansStatus.Size = New System.Drawing.Size(13, 13)
        Me.LabelPendingScansStatus.TabIndex = 3
        Me.LabelPendingScansStatus.Text = "0"
        '
        'LabelPendingScansText
        '
        Me.LabelPendingScansText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.LabelPendingScansText.AutoSize = true
        Me.LabelPendingScansText.Location = New System.Drawing.Point(12, 149)
        Me.LabelPendingScansText.Name = "LabelPendingScansText"
        Me.LabelPendingScansText.Size = New System.Drawing.Size(126, 13)
        Me.LabelPendingScansText.TabIndex = 2
        Me.LabelPendingScansText.Text = "Pending Scans (amount):"
        '
        'ListBoxMessages
        '
        Me.ListBoxMessages.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ListBoxMessages.FormattingEnabled = true
        Me.ListBoxMessages.Location = New System.Drawing.Point(12, 13)
        Me.ListBoxMessages.Name = "ListBoxMessages"
        Me.ListBoxMessages.Size = New System.Drawing.Size(244, 69)
        Me.ListBoxMessages.TabIndex = 1
        '
        'GroupBoxWebBrowser
        '
        Me.GroupBoxWebBrowser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.GroupBoxWebBrowser.Controls.Add(Me.GroupBoxEngine)
        Me.GroupBoxWebBrowser.Controls.Add(Me.PanelWebBrowser)
        Me.GroupBoxWebBrowser.Location = New System.Drawing.Point(3, 3)
        Me.GroupBoxWebBrowser.Name = "GroupBoxWebBrowser"
        Me.GroupBoxWebBrowser.Size = New System.Drawing.Size(756, 684)
        Me.GroupBoxWebBrowser.TabIndex = 1
        Me.GroupBoxWebBrowser.TabStop = false
        Me.GroupBoxWebBrowser.Text = "Web Browser"
        '
        'GroupBoxEngine
        '
        Me.GroupBoxEngine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.GroupBoxEngine.Controls.Add(Me.WebBrowser1)
        Me.GroupBoxEngine.Location = New System.Drawing.Point(0, 64)
        Me.GroupBoxEngine.Name = "GroupBoxEngine"
        Me.GroupBoxEngine.Size = New System.Drawing.Size(756, 620)
        Me.GroupBoxEngine.TabIndex = 2
        Me.GroupBoxEngine.TabStop = false
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 16)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(750, 601)
        Me.WebBrowser1.TabIndex = 0
        Me.WebBrowser1.Url = New System.Uri("http://www.vendor-home.example/index.php?lang=de", System.UriKind.Absolute)
        '
        'PanelWebBrowser
        '
        Me.PanelWebBrowser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.PanelWebBrowser.Controls.Add(Me.ProgressBar1)
        Me.PanelWebBrowser.Controls.Add(Me.ButtonSave)
        Me.PanelWebBrowser.Controls.Add(Me.ButtonSettings)
        Me.PanelWebBrowser.Controls.Add(Me.ButtonStop)
        Me.PanelWebBrowser.Controls.Add(Me.ButtonRefresh)
        Me.PanelWebBrowser.Controls.Add(Me.ButtonEnter)
        Me.PanelWebBrowser.Controls.Add(Me.TextBoxUrl)
        Me.PanelWebBrowser.Controls.Add(Me.ButtonHome)
        Me.PanelWebBrowser.Controls.Add(Me.ButtonForward)
        Me.PanelWebBrowser.Controls.Add(Me.ButtonBack)
        Me.PanelWebBrowser.Location = New System.Drawing.Point(6, 16)
        Me.PanelWebBrowser.Name = "PanelWebBrowser"
        Me.PanelWebBrowser.Size = New System.Drawing.Size(744, 45)
        Me.PanelWebBrowser.TabIndex = 1
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(530, 3)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(120, 39)
        Me.ProgressBar1.TabIndex = 2
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Image = My.Resources.Resources.save
        Me.ButtonSave.Location = New System.Drawing.Point(657, 3)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(39, 39)
        Me.ButtonSave.TabIndex = 9
        Me.ButtonSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonSave.UseVisualStyleBackColor = true
        '
        'ButtonSettings
        '
        Me.ButtonSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ButtonSettings.Image = My.Resources.Resources.settings
        Me.ButtonSettings.Location = New System.Drawing.Point(702, 3)
        Me.ButtonSettings.Name = "ButtonSettings"
        Me.ButtonSettings.Size = New System.Drawing.Size(39, 39)
        Me.ButtonSettings.TabIndex = 8
        Me.ButtonSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonSettings.UseVisualStyleBackColor = true
        '
        'ButtonStop
        '
        Me.ButtonStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ButtonStop.Image = My.Resources.Resources._stop
        Me.ButtonStop.Location = New System.Drawing.Point(486, 3)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(39, 39)
        Me.ButtonStop.TabIndex = 7
        Me.ButtonStop.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonStop.UseVisualStyleBackColor = true
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ButtonRefresh.Image = My.Resources.Resources.refresh
        Me.ButtonRefresh.Location = New System.Drawing.Point(441, 3)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(39, 39)
        Me.ButtonRefresh.TabIndex = 6
        Me.ButtonRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonRefresh.UseVisualStyleBackColor = true
        '
        'ButtonEnter
        '
        Me.ButtonEnter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ButtonEnter.Image = My.Resources.Resources.play
        Me.ButtonEnter.Location = New System.Drawing.Point(396, 3)
        Me.ButtonEnter.Name = "ButtonEnter"
        Me.ButtonEnter.Size = New System.Drawing.Size(39, 39)
        Me.ButtonEnter.TabIndex = 5
        Me.ButtonEnter.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonEnter.UseVisualStyleBackColor = true
        '
        'TextBoxUrl
        '
        Me.TextBoxUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.TextBoxUrl.Location = New System.Drawing.Point(138, 13)
        Me.TextBoxUrl.Name = "TextBoxUrl"
        Me.TextBoxUrl.Size = New System.Drawing.Size(252, 20)
        Me.TextBoxUrl.TabIndex = 1
        '
        'ButtonHome
        '
        Me.ButtonHome.Image = My.Resources.Resources.home
        Me.ButtonHome.Location = New System.Drawing.Point(93, 3)
        Me.ButtonHome.Name = "ButtonHome"
        Me.ButtonHome.Size = New System.Drawing.Size(39, 39)
        Me.ButtonHome.TabIndex = 4
        Me.ButtonHome.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonHome.UseVisualStyleBackColor = true
        '
        'ButtonForward
        '
        Me.ButtonForward.Image = My.Resources.Resources.forward
        Me.ButtonForward.Location = New System.Drawing.Point(48, 3)
        Me.ButtonForward.Name = "ButtonForward"
        Me.ButtonForward.Size = New System.Drawing.Size(39, 39)
        Me.ButtonForward.TabIndex = 3
        Me.ButtonForward.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonForward.UseVisualStyleBackColor = true
        '
        'ButtonBack
        '
        Me.ButtonBack.Image = My.Resources.Resources.back
        Me.ButtonBack.Location = New System.Drawing.Point(3, 3)
        Me.ButtonBack.Name = "ButtonBack"
        Me.ButtonBack.Size = New System.Drawing.Size(39, 39)
        Me.ButtonBack.TabIndex = 2
        Me.ButtonBack.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonBack.UseVisualStyleBackColor = true
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = true
        Me.BackgroundWorker1.WorkerSupportsCancellation = true
        '
        'BackgroundWorkerWindowChanged
        '
        Me.BackgroundWorkerWindowChanged.WorkerSupportsCancellation = true
        '
        'Timer2
        '
        Me.Timer2.Enabled = true
        '
        'FormInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1175, 690)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.KeyPreview = true
        Me.Name = "FormInput"
        Me.Text = "scanTX Input Capture "
        Me.SplitContainer1.Panel1.ResumeLayout(false)
        Me.SplitContainer1.Panel2.ResumeLayout(false)
        CType(Me.SplitContainer1,System.ComponentModel.ISupportInitialize).EndInit
        Me.SplitContainer1.ResumeLayout(false)
        Me.SplitContainer2.Panel1.ResumeLayout(false)
        Me.SplitContainer2.Panel1.PerformLayout
        Me.SplitContainer2.Panel2.ResumeLayout(false)
        Me.SplitContainer2.Panel2.PerformLayout
        CType(Me.SplitContainer2,System.ComponentModel.ISupportInitialize).EndInit
        Me.SplitContainer2.ResumeLayout(false)
        CType(Me.DataGridView1,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBoxWebBrowser.ResumeLayout(false)
        Me.GroupBoxEngine.ResumeLayout(false)
        Me.PanelWebBrowser.ResumeLayout(false)
        Me.PanelWebBrowser.PerformLayout
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBoxTime As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxAutoFocus As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxPipeToKeyboard As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonClean As System.Windows.Forms.Button
    Friend WithEvents ButtonProcess As System.Windows.Forms.Button
    Friend WithEvents TextBoxInput As System.Windows.Forms.TextBox
    Friend WithEvents LabelPendingScansStatus As System.Windows.Forms.Label
    Friend WithEvents LabelPendingScansText As System.Windows.Forms.Label
    Friend WithEvents ListBoxMessages As System.Windows.Forms.ListBox
    Friend WithEvents LabelActiveScannerText As System.Windows.Forms.Label
    Friend WithEvents ButtonStopSoapServer As System.Windows.Forms.Button
    Friend WithEvents ButtonStartSoapServer As System.Windows.Forms.Button
    Friend WithEvents LabelSoapServerStatus As System.Windows.Forms.Label
    Friend WithEvents LabelSoapServerText As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorkerWindowChanged As System.ComponentModel.BackgroundWorker
    Friend WithEvents GroupBoxWebBrowser As System.Windows.Forms.GroupBox
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents PanelWebBrowser As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonSettings As System.Windows.Forms.Button
    Friend WithEvents ButtonStop As System.Windows.Forms.Button
    Friend WithEvents ButtonRefresh As System.Windows.Forms.Button
    Friend WithEvents ButtonEnter As System.Windows.Forms.Button
    Friend WithEvents TextBoxUrl As System.Windows.Forms.TextBox
    Friend WithEvents ButtonHome As System.Windows.Forms.Button
    Friend WithEvents ButtonForward As System.Windows.Forms.Button
    Friend WithEvents ButtonBack As System.Windows.Forms.Button
    Friend WithEvents GroupBoxEngine As System.Windows.Forms.GroupBox
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
End Class
