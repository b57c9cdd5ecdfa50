<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormWebScriptCreate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWebScriptCreate))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBoxControls = New System.Windows.Forms.GroupBox()
        Me.LabelSeconds = New System.Windows.Forms.Label()
        Me.TextBoxTimeout = New System.Windows.Forms.TextBox()
        Me.LabelTimeout = New System.Windows.Forms.Label()
        Me.LabelMiliseconds = New System.Windows.Forms.Label()
        Me.TextBoxMiliseconds = New System.Windows.Forms.TextBox()
        Me.LabelTimeLapseBetween = New System.Windows.Forms.Label()
        Me.PanelControls = New System.Windows.Forms.Panel()
        Me.ButtonRegex = New System.Windows.Forms.Button()
        Me.ButtonSaveWebScript = New System.Windows.Forms.Button()
        Me.ButtonCleanAll = New System.Windows.Forms.Button()
        Me.ButtonMinusControl = New System.Windows.Forms.Button()
        Me.ButtonClonControl = New System.Windows.Forms.Button()
        Me.ButtonPlusControl = New System.Windows.Forms.Button()
        Me.ButtonWebScriptInfo = New System.Windows.Forms.Button()
        Me.ButtonStopWebScript = New System.Windows.Forms.Button()
        Me.ButtonRecordWebScript = New System.Windows.Forms.Button()
        Me.ButtonPlayWebScript = New System.Windows.Forms.Button()
        Me.DataGridViewControls = New System.Windows.Forms.DataGridView()
        Me.GroupBoxWebScript = New System.Windows.Forms.GroupBox()
        Me.TextBoxSource = New System.Windows.Forms.TextBox()
        Me.LabelSource = New System.Windows.Forms.Label()
        Me.TextBoxComment = New System.Windows.Forms.TextBox()
        Me.LabelComment = New System.Windows.Forms.Label()
        Me.TextBoxWebScriptName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBoxWebBrowser = New System.Windows.Forms.GroupBox()
        Me.GroupBoxEngine = New System.Windows.Forms.GroupBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.PanelWebBrowser = New System.Windows.Forms.Panel()
        Me.ButtonSettings = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ButtonStop = New System.Windows.Forms.Button()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.ButtonEnter = New System.Windows.Forms.Button()
        Me.TextBoxUrl = New System.Windows.Forms.TextBox()
        Me.ButtonHome = New System.Windows.Forms.Button()
        Me.ButtonForward = New System.Windows.Forms.Button()
        Me.ButtonBack = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ButtonToggle = New System.Windows.Forms.Button()
        Me.BackgroundWorkerCheckBrowser = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerCheckFrames = New System.ComponentModel.BackgroundWorker()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBoxControls.SuspendLayout()
        Me.PanelControls.SuspendLayout()
        CType(Me.DataGridViewControls, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxWebScript.SuspendLayout()
        Me.GroupBoxWebBrowser.SuspendLayout()
        Me.GroupBoxEngine.SuspendLayout()
        Me.PanelWebBrowser.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBoxControls)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBoxWebScript)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBoxWebBrowser)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ButtonToggle)
        Me.SplitContainer1.Size = New System.Drawing.Size(1344, 790)
        Me.SplitContainer1.SplitterDistance = 467
        Me.SplitContainer1.TabIndex = 0
        '
        'GroupBoxControls
        '
        Me.GroupBoxControls.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxControls.Controls.Add(Me.LabelSource)
        Me.GroupBoxControls.Controls.Add(Me.TextBoxSource)
        Me.GroupBoxControls.Controls.Add(Me.LabelSeconds)
        Me.GroupBoxControls.Controls.Add(Me.TextBoxTimeout)
        Me.GroupBoxControls.Controls.Add(Me.LabelTimeout)
        Me.GroupBoxControls.Controls.Add(Me.LabelMiliseconds)
        Me.GroupBoxControls.Controls.Add(Me.TextBoxMiliseconds)
        Me.GroupBoxControls.Controls.Add(Me.LabelTimeLapseBetween)
        Me.GroupBoxControls.Controls.Add(Me.PanelControls)
        Me.GroupBoxControls.Controls.Add(Me.DataGridViewControls)
        Me.GroupBoxControls.Location = New System.Drawing.Point(3, 109)
        Me.GroupBoxControls.Name = "GroupBoxControls"
        Me.GroupBoxControls.Size = New System.Drawing.Size(461, 678)
        Me.GroupBoxControls.TabIndex = 8
        Me.GroupBoxControls.TabStop = False
        Me.GroupBoxControls.Text = "Controls"
        '
        'LabelSeconds
        '
        Me.LabelSeconds.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelSeconds.AutoSize = True
        Me.LabelSeconds.Location = New System.Drawing.Point(406, 653)
        Me.LabelSeconds.Name = "LabelSeconds"
        Me.LabelSeconds.Size = New System.Drawing.Size(49, 13)
        Me.LabelSeconds.TabIndex = 15
        Me.LabelSeconds.Text = "Seconds"
        '
        'TextBoxTimeout
        '
        Me.TextBoxTimeout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxTimeout.Location = New System.Drawing.Point(349, 650)
        Me.TextBoxTimeout.MaxLength = 2
        Me.TextBoxTimeout.Name = "TextBoxTimeout"
        Me.TextBoxTimeout.Size = New System.Drawing.Size(48, 20)
        Me.TextBoxTimeout.TabIndex = 14
        '
        'LabelTimeout
        '
        Me.LabelTimeout.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelTimeout.AutoSize = True
        Me.LabelTimeout.Location = New System.Drawing.Point(295, 653)
        Me.LabelTimeout.Name = "LabelTimeout"
        Me.LabelTimeout.Size = New System.Drawing.Size(48, 13)
        Me.LabelTimeout.TabIndex = 13
        Me.LabelTimeout.Text = "Timeout:"
        '
        'LabelMiliseconds
        '
        Me.LabelMiliseconds.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelMiliseconds.AutoSize = True
        Me.LabelMiliseconds.Location = New System.Drawing.Point(210, 653)
        Me.LabelMiliseconds.Name = "LabelMiliseconds"
        Me.LabelMiliseconds.Size = New System.Drawing.Size(64, 13)
        Me.LabelMiliseconds.TabIndex = 12
        Me.LabelMiliseconds.Text = "Milliseconds"
        '
        'TextBoxMiliseconds
        '
        Me.TextBoxMiliseconds.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxMiliseconds.Location = New System.Drawing.Point(156, 650)
        Me.TextBoxMiliseconds.MaxLength = 5
        Me.TextBoxMiliseconds.Name = "TextBoxMiliseconds"
        Me.TextBoxMiliseconds.Size = New System.Drawing.Size(48, 20)
        Me.TextBoxMiliseconds.TabIndex = 11
        '
        'LabelTimeLapseBetween
        '
        Me.LabelTimeLapseBetween.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelTimeLapseBetween.AutoSize = True
        Me.LabelTimeLapseBetween.Location = New System.Drawing.Point(4, 653)
        Me.LabelTimeLapseBetween.Name = "LabelTimeLapseBetween"
        Me.LabelTimeLapseBetween.Size = New System.Drawing.Size(146, 13)
        Me.LabelTimeLapseBetween.TabIndex = 10
        Me.LabelTimeLapseBetween.Text = "Time lapse between Controls:"
        '
        'PanelControls
        '
        Me.PanelControls.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelControls.Controls.Add(Me.ButtonRegex)
        Me.PanelControls.Controls.Add(Me.ButtonSaveWebScript)
        Me.PanelControls.Controls.Add(Me.ButtonCleanAll)
        Me.PanelControls.Controls.Add(Me.ButtonMinusControl)
        Me.PanelControls.Controls.Add(Me.ButtonClonControl)
        Me.PanelControls.Controls.Add(Me.ButtonPlusControl)
        Me.PanelControls.Controls.Add(Me.ButtonWebScriptInfo)
        Me.PanelControls.Controls.Add(Me.ButtonStopWebScript)
        Me.PanelControls.Controls.Add(Me.ButtonRecordWebScript)
        Me.PanelControls.Controls.Add(Me.ButtonPlayWebScript)
        Me.PanelControls.Location = New System.Drawing.Point(4, 19)
        Me.PanelControls.Name = "PanelControls"
        Me.PanelControls.Size = New System.Drawing.Size(455, 45)
        Me.PanelControls.TabIndex = 9
        '
        'ButtonRegex
        '
        Me.ButtonRegex.Image = Global.ScanTX.My.Resources.Resources.regex
        Me.ButtonRegex.Location = New System.Drawing.Point(363, 3)
        Me.ButtonRegex.Name = "ButtonRegex"
        Me.ButtonRegex.Size = New System.Drawing.Size(39, 39)
        Me.ButtonRegex.TabIndex = 1
        Me.ButtonRegex.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonRegex.UseVisualStyleBackColor = True
        '
        'ButtonSaveWebScript
        '
        Me.ButtonSaveWebScript.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSaveWebScript.Image = Global.ScanTX.My.Resources.Resources.save
        Me.ButtonSaveWebScript.Location = New System.Drawing.Point(408, 3)
        Me.ButtonSaveWebScript.Name = "ButtonSaveWebScript"
        Me.ButtonSaveWebScript.Size = New System.Drawing.Size(39, 39)
        Me.ButtonSaveWebScript.TabIndex = 10
        Me.ButtonSaveWebScript.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonSaveWebScript.UseVisualStyleBackColor = True
        '
        'ButtonCleanAll
        '
        Me.ButtonCleanAll.Image = Global.ScanTX.My.Resources.Resources.delete
        Me.ButtonCleanAll.Location = New System.Drawing.Point(318, 3)
        Me.ButtonCleanAll.Name = "ButtonCleanAll"
        Me.ButtonCleanAll.Size = New System.Drawing.Size(39, 39)
        Me.ButtonCleanAll.TabIndex = 9
        Me.ButtonCleanAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonCleanAll.UseVisualStyleBackColor = True
        '
        'ButtonMinusControl
        '
        Me.ButtonMinusControl.Image = Global.ScanTX.My.Resources.Resources.minus
        Me.ButtonMinusControl.Location = New System.Drawing.Point(273, 3)
        Me.ButtonMinusControl.Name = "ButtonMinusControl"
        Me.ButtonMinusControl.Size = New System.Drawing.Size(39, 39)
        Me.ButtonMinusControl.TabIndex = 8
        Me.ButtonMinusControl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonMinusControl.UseVisualStyleBackColor = True
        '
        'ButtonClonControl
        '
        Me.ButtonClonControl.Image = Global.ScanTX.My.Resources.Resources.clon
        Me.ButtonClonControl.Location = New System.Drawing.Point(228, 3)
        Me.ButtonClonControl.Name = "ButtonClonControl"
        Me.ButtonClonControl.Size = New System.Drawing.Size(39, 39)
        Me.ButtonClonControl.TabIndex = 7
        Me.ButtonClonControl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonClonControl.UseVisualStyleBackColor = True
        '
        'ButtonPlusControl
        '
        Me.ButtonPlusControl.Image = Global.ScanTX.My.Resources.Resources.add
        Me.ButtonPlusControl.Location = New System.Drawing.Point(183, 3)
        Me.ButtonPlusControl.Name = "ButtonPlusControl"
        Me.ButtonPlusControl.Size = New System.Drawing.Size(39, 39)
        Me.ButtonPlusControl.TabIndex = 6
        Me.ButtonPlusControl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonPlusControl.UseVisualStyleBackColor = True
        '
        'ButtonWebScriptInfo
        '
        Me.ButtonWebScriptInfo.Image = Global.ScanTX.My.Resources.Resources.info
        Me.ButtonWebScriptInfo.Location = New System.Drawing.Point(138, 3)
        Me.ButtonWebScriptInfo.Name = "ButtonWebScriptInfo"
        Me.ButtonWebScriptInfo.Size = New System.Drawing.Size(39, 39)
        Me.ButtonWebScriptInfo.TabIndex = 5
        Me.ButtonWebScriptInfo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonWebScriptInfo.UseVisualStyleBackColor = True
        '
        'ButtonStopWebScript
        '
        Me.ButtonStopWebScript.Image = Global.ScanTX.My.Resources.Resources.stop_record
        Me.ButtonStopWebScript.Location = New System.Drawing.Point(93, 3)
        Me.ButtonStopWebScript.Name = "ButtonStopWebScript"
        Me.ButtonStopWebScript.Size = New System.Drawing.Size(39, 39)
        Me.ButtonStopWebScript.TabIndex = 4
        Me.ButtonStopWebScript.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonStopWebScript.UseVisualStyleBackColor = True
        '
        'ButtonRecordWebScript
        '
        Me.ButtonRecordWebScript.Image = Global.ScanTX.My.Resources.Resources.record
        Me.ButtonRecordWebScript.Location = New System.Drawing.Point(48, 3)
        Me.ButtonRecordWebScript.Name = "ButtonRecordWebScript"
        Me.ButtonRecordWebScript.Size = New System.Drawing.Size(39, 39)
        Me.ButtonRecordWebScript.TabIndex = 3
        Me.ButtonRecordWebScript.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonRecordWebScript.UseVisualStyleBackColor = True
        '
        'ButtonPlayWebScript
        '
        Me.ButtonPlayWebScript.Image = Global.ScanTX.My.Resources.Resources.play
        Me.ButtonPlayWebScript.Location = New System.Drawing.Point(3, 3)
        Me.ButtonPlayWebScript.Name = "ButtonPlayWebScript"
        Me.ButtonPlayWebScript.Size = New System.Drawing.Size(39, 39)
        Me.ButtonPlayWebScript.TabIndex = 2
        Me.ButtonPlayWebScript.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonPlayWebScript.UseVisualStyleBackColor = True
        '
        'DataGridViewControls
        '
        Me.DataGridViewControls.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewControls.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewControls.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewControls.Location = New System.Drawing.Point(7, 102)
        Me.DataGridViewControls.Name = "DataGridViewControls"
        Me.DataGridViewControls.RowHeadersWidth = 62
        Me.DataGridViewControls.Size = New System.Drawing.Size(444, 539)
        Me.DataGridViewControls.TabIndex = 2
        '
        'GroupBoxWebScript
        '
        Me.GroupBoxWebScript.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxWebScript.Controls.Add(Me.TextBoxComment)
        Me.GroupBoxWebScript.Controls.Add(Me.LabelComment)
        Me.GroupBoxWebScript.Controls.Add(Me.TextBoxWebScriptName)
        Me.GroupBoxWebScript.Controls.Add(Me.Label1)
        Me.GroupBoxWebScript.Location = New System.Drawing.Point(3, 3)
        Me.GroupBoxWebScript.Name = "GroupBoxWebScript"
        Me.GroupBoxWebScript.Size = New System.Drawing.Size(461, 100)
        Me.GroupBoxWebScript.TabIndex = 1
        Me.GroupBoxWebScript.TabStop = False
        Me.GroupBoxWebScript.Text = "Web Script"
        '
        'TextBoxSource
        '
        Me.TextBoxSource.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxSource.Location = New System.Drawing.Point(89, 76)
        Me.TextBoxSource.Name = "TextBoxSource"
        Me.TextBoxSource.Size = New System.Drawing.Size(366, 20)
        Me.TextBoxSource.TabIndex = 5
        '
        'LabelSource
        '
        Me.LabelSource.AutoSize = True
        Me.LabelSource.Location = New System.Drawing.Point(9, 76)
        Me.LabelSource.Name = "LabelSource"
        Me.LabelSource.Size = New System.Drawing.Size(61, 13)
        Me.LabelSource.TabIndex = 4
        Me.LabelSource.Text = "Test Value:"
        '
        'TextBoxComment
        '
        Me.TextBoxComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxComment.Location = New System.Drawing.Point(85, 64)
        Me.TextBoxComment.Name = "TextBoxComment"
        Me.TextBoxComment.Size = New System.Drawing.Size(366, 20)
        Me.TextBoxComment.TabIndex = 3
        '
        'LabelComment
        '
        Me.LabelComment.AutoSize = True
        Me.LabelComment.Location = New System.Drawing.Point(25, 67)
        Me.LabelComment.Name = "LabelComment"
        Me.LabelComment.Size = New System.Drawing.Size(54, 13)
        Me.LabelComment.TabIndex = 2
        Me.LabelComment.Text = "Comment:"
        '
        'TextBoxWebScriptName
        '
        Me.TextBoxWebScriptName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxWebScriptName.Location = New System.Drawing.Point(85, 26)
        Me.TextBoxWebScriptName.Name = "TextBoxWebScriptName"
        Me.TextBoxWebScriptName.Size = New System.Drawing.Size(366, 20)
        Me.TextBoxWebScriptName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(41, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name:"
        '
        'GroupBoxWebBrowser
        '
        Me.GroupBoxWebBrowser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxWebBrowser.Controls.Add(Me.GroupBoxEngine)
        Me.GroupBoxWebBrowser.Controls.Add(Me.PanelWebBrowser)
        Me.GroupBoxWebBrowser.Location = New System.Drawing.Point(28, 3)
        Me.GroupBoxWebBrowser.Name = "GroupBoxWebBrowser"
        Me.GroupBoxWebBrowser.Size = New System.Drawing.Size(845, 784)
        Me.GroupBoxWebBrowser.TabIndex = 1
        Me.GroupBoxWebBrowser.TabStop = False
        Me.GroupBoxWebBrowser.Text = "Web Browser"
        '
        'GroupBoxEngine
        '
        Me.GroupBoxEngine.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxEngine.Controls.Add(Me.WebBrowser1)
        Me.GroupBoxEngine.Location = New System.Drawing.Point(9, 64)
        Me.GroupBoxEngine.Name = "GroupBoxEngine"
        Me.GroupBoxEngine.Size = New System.Drawing.Size(833, 720)
        Me.GroupBoxEngine.TabIndex = 1
        Me.GroupBoxEngine.TabStop = False
        '
        'WebBrowser1
        '
        Me.WebBrowser1.AccessibleName = ""
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 16)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(827, 701)
        Me.WebBrowser1.TabIndex = 0
        Me.WebBrowser1.Tag = ""
        Me.WebBrowser1.Url = New System.Uri("", System.UriKind.Relative)
        '
        'PanelWebBrowser
        '
        Me.PanelWebBrowser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelWebBrowser.Controls.Add(Me.ButtonSettings)
        Me.PanelWebBrowser.Controls.Add(Me.ButtonSave)
        Me.PanelWebBrowser.Controls.Add(Me.ProgressBar1)
        Me.PanelWebBrowser.Controls.Add(Me.ButtonStop)
        Me.PanelWebBrowser.Controls.Add(Me.ButtonRefresh)
        Me.PanelWebBrowser.Controls.Add(Me.ButtonEnter)
        Me.PanelWebBrowser.Controls.Add(Me.TextBoxUrl)
        Me.PanelWebBrowser.Controls.Add(Me.ButtonHome)
        Me.PanelWebBrowser.Controls.Add(Me.ButtonForward)
        Me.PanelWebBrowser.Controls.Add(Me.ButtonBack)
        Me.PanelWebBrowser.Controls.Add(Me.GroupBox2)
        Me.PanelWebBrowser.Location = New System.Drawing.Point(9, 16)
        Me.PanelWebBrowser.Name = "PanelWebBrowser"
        Me.PanelWebBrowser.Size = New System.Drawing.Size(830, 45)
        Me.PanelWebBrowser.TabIndex = 0
        '
        'ButtonSettings
        '
        Me.ButtonSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSettings.Image = Global.ScanTX.My.Resources.Resources.settings
        Me.ButtonSettings.Location = New System.Drawing.Point(788, 3)
        Me.ButtonSettings.Name = "ButtonSettings"
        Me.ButtonSettings.Size = New System.Drawing.Size(39, 39)
        Me.ButtonSettings.TabIndex = 8
        Me.ButtonSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonSettings.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Image = Global.ScanTX.My.Resources.Resources.save
        Me.ButtonSave.Location = New System.Drawing.Point(743, 3)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(39, 39)
        Me.ButtonSave.TabIndex = 7
        Me.ButtonSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(637, 3)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 39)
        Me.ProgressBar1.TabIndex = 6
        '
        'ButtonStop
        '
        Me.ButtonStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonStop.Image = CType(resources.GetObject("ButtonStop.Image"), System.Drawing.Image)
        Me.ButtonStop.Location = New System.Drawing.Point(592, 3)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(39, 39)
        Me.ButtonStop.TabIndex = 5
        Me.ButtonStop.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonStop.UseVisualStyleBackColor = True
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRefresh.Image = Global.ScanTX.My.Resources.Resources.refresh
        Me.ButtonRefresh.Location = New System.Drawing.Point(547, 3)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(39, 39)
        Me.ButtonRefresh.TabIndex = 4
        Me.ButtonRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'ButtonEnter
        '
        Me.ButtonEnter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonEnter.Image = Global.ScanTX.My.Resources.Resources.play
        Me.ButtonEnter.Location = New System.Drawing.Point(502, 3)
        Me.ButtonEnter.Name = "ButtonEnter"
        Me.ButtonEnter.Size = New System.Drawing.Size(39, 39)
        Me.ButtonEnter.TabIndex = 3
        Me.ButtonEnter.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonEnter.UseVisualStyleBackColor = True
        '
        'TextBoxUrl
        '
        Me.TextBoxUrl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxUrl.Location = New System.Drawing.Point(143, 13)
        Me.TextBoxUrl.Name = "TextBoxUrl"
        Me.TextBoxUrl.Size = New System.Drawing.Size(353, 20)
        Me.TextBoxUrl.TabIndex = 1
        '
        'ButtonHome
        '
        Me.ButtonHome.Image = Global.ScanTX.My.Resources.Resources.home
        Me.ButtonHome.Location = New System.Drawing.Point(93, 3)
        Me.ButtonHome.Name = "ButtonHome"
        Me.ButtonHome.Size = New System.Drawing.Size(44, 39)
        Me.ButtonHome.TabIndex = 2
        Me.ButtonHome.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonHome.UseVisualStyleBackColor = True
        '
        'ButtonForward
        '
        Me.ButtonForward.Image = Global.ScanTX.My.Resources.Resources.forward
        Me.ButtonForward.Location = New System.Drawing.Point(48, 3)
        Me.ButtonForward.Name = "ButtonForward"
        Me.ButtonForward.Size = New System.Drawing.Size(39, 39)
        Me.ButtonForward.TabIndex = 0
        Me.ButtonForward.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonForward.UseVisualStyleBackColor = True
        '
        'ButtonBack
        '
        Me.ButtonBack.Image = Global.ScanTX.My.Resources.Resources.back
        Me.ButtonBack.Location = New System.Drawing.Point(3, 3)
        Me.ButtonBack.Name = "ButtonBack"
        Me.ButtonBack.Size = New System.Drawing.Size(39, 39)
        Me.ButtonBack.TabIndex = 1
        Me.ButtonBack.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ButtonBack.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 53)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(833, 631)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "GroupBox2"
        '
        'ButtonToggle
        '
        Me.ButtonToggle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonToggle.Location = New System.Drawing.Point(1, 4)
        Me.ButtonToggle.Name = "ButtonToggle"
        Me.ButtonToggle.Size = New System.Drawing.Size(19, 784)
        Me.ButtonToggle.TabIndex = 0
        Me.ButtonToggle.Text = "<"
        Me.ButtonToggle.UseVisualStyleBackColor = True
        '
        'BackgroundWorkerCheckBrowser
        '
        '
        'BackgroundWorkerCheckFrames
        '
        '
        'FormWebScriptCreate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1344, 790)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FormWebScriptCreate"
        Me.Text = "Edit Web Script"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBoxControls.ResumeLayout(False)
        Me.GroupBoxControls.PerformLayout()
        Me.PanelControls.ResumeLayout(False)
        CType(Me.DataGridViewControls, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxWebScript.ResumeLayout(False)
        Me.GroupBoxWebScript.PerformLayout()
        Me.GroupBoxWebBrowser.ResumeLayout(False)
        Me.GroupBoxEngine.ResumeLayout(False)
        Me.PanelWebBrowser.ResumeLayout(False)
        Me.PanelWebBrowser.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents ButtonToggle As Button
    Friend WithEvents GroupBoxWebBrowser As GroupBox
    Friend WithEvents PanelWebBrowser As Panel
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBoxEngine As GroupBox
    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents ButtonSettings As Button
    Friend WithEvents ButtonSave As Button
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents ButtonStop As Button
    Friend WithEvents ButtonRefresh As Button
    Friend WithEvents ButtonEnter As Button
    Friend WithEvents TextBoxUrl As TextBox
    Friend WithEvents ButtonHome As Button
    Friend WithEvents ButtonForward As Button
    Friend WithEvents ButtonBack As Button
    Friend WithEvents GroupBoxWebScript As GroupBox
    Friend WithEvents TextBoxSource As TextBox
    Friend WithEvents LabelSource As Label
    Friend WithEvents TextBoxComment As TextBox
    Friend WithEvents LabelComment As Label
    Friend WithEvents TextBoxWebScriptName As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBoxControls As GroupBox
    Friend WithEvents DataGridViewControls As DataGridView
    Friend WithEvents PanelControls As Panel
    Friend WithEvents ButtonPlayWebScript As Button
    Friend WithEvents ButtonRecordWebScript As Button
    Friend WithEvents ButtonSaveWebScript As Button
    Friend WithEvents ButtonCleanAll As Button
    Friend WithEvents ButtonMinusControl As Button
    Friend WithEvents ButtonClonControl As Button
    Friend WithEvents ButtonPlusControl As Button
    Friend WithEvents ButtonWebScriptInfo As Button
    Friend WithEvents ButtonStopWebScript As Button
    Friend WithEvents LabelMiliseconds As Label
    Friend WithEvents TextBoxMiliseconds As TextBox
    Friend WithEvents LabelTimeLapseBetween As Label
    Friend WithEvents ButtonRegex As Button
    Friend WithEvents LabelSeconds As Label
    Friend WithEvents TextBoxTimeout As TextBox
    Friend WithEvents LabelTimeout As Label
    Friend WithEvents BackgroundWorkerCheckBrowser As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorkerCheckFrames As System.ComponentModel.BackgroundWorker
End Class
