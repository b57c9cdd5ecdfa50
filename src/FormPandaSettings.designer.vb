<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FormPandaSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPandaSettings))
        Me.ButtonStartListening = New System.Windows.Forms.Button()
        Me.RichTextBoxPort = New System.Windows.Forms.RichTextBox()
        Me.LabelPort = New System.Windows.Forms.Label()
        Me.CheckBoxUseEndOfTransmission = New System.Windows.Forms.CheckBox()
        Me.TabControlParametersToSend = New System.Windows.Forms.TabControl()
        Me.TabPageSendParameters = New System.Windows.Forms.TabPage()
        Me.ListBoxMessages = New System.Windows.Forms.ListBox()
        Me.TabPageReceiveParameters = New System.Windows.Forms.TabPage()
        Me.ButtonDeleteRow = New System.Windows.Forms.Button()
        Me.DataGridViewParametersToSend = New System.Windows.Forms.DataGridView()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.LabelIP = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBoxQRCode = New System.Windows.Forms.PictureBox()
        Me.TabControlParametersToSend.SuspendLayout()
        Me.TabPageSendParameters.SuspendLayout()
        Me.TabPageReceiveParameters.SuspendLayout()
        CType(Me.DataGridViewParametersToSend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxQRCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonStartListening
        '
        Me.ButtonStartListening.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonStartListening.Location = New System.Drawing.Point(209, 444)
        Me.ButtonStartListening.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonStartListening.Name = "ButtonStartListening"
        Me.ButtonStartListening.Size = New System.Drawing.Size(148, 28)
        Me.ButtonStartListening.TabIndex = 33
        Me.ButtonStartListening.Text = "Start Service"
        Me.ButtonStartListening.UseVisualStyleBackColor = True
        '
        'RichTextBoxPort
        '
        Me.RichTextBoxPort.Location = New System.Drawing.Point(62, 18)
        Me.RichTextBoxPort.Margin = New System.Windows.Forms.Padding(4)
        Me.RichTextBoxPort.Multiline = False
        Me.RichTextBoxPort.Name = "RichTextBoxPort"
        Me.RichTextBoxPort.Size = New System.Drawing.Size(256, 24)
        Me.RichTextBoxPort.TabIndex = 32
        Me.RichTextBoxPort.Text = ""
        '
        'LabelPort
        '
        Me.LabelPort.AutoSize = True
        Me.LabelPort.Location = New System.Drawing.Point(16, 22)
        Me.LabelPort.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelPort.Name = "LabelPort"
        Me.LabelPort.Size = New System.Drawing.Size(38, 17)
        Me.LabelPort.TabIndex = 23
        Me.LabelPort.Text = "Port:"
        '
        'CheckBoxUseEndOfTransmission
        '
        Me.CheckBoxUseEndOfTransmission.AutoSize = True
        Me.CheckBoxUseEndOfTransmission.Location = New System.Drawing.Point(376, 21)
        Me.CheckBoxUseEndOfTransmission.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxUseEndOfTransmission.Name = "CheckBoxUseEndOfTransmission"
        Me.CheckBoxUseEndOfTransmission.Size = New System.Drawing.Size(183, 21)
        Me.CheckBoxUseEndOfTransmission.TabIndex = 31
        Me.CheckBoxUseEndOfTransmission.Text = "Use EndOfTransmission"
        Me.CheckBoxUseEndOfTransmission.UseVisualStyleBackColor = True
        '
        'TabControlParametersToSend
        '
        Me.TabControlParametersToSend.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlParametersToSend.Controls.Add(Me.TabPageSendParameters)
        Me.TabControlParametersToSend.Controls.Add(Me.TabPageReceiveParameters)
        Me.TabControlParametersToSend.Location = New System.Drawing.Point(20, 73)
        Me.TabControlParametersToSend.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControlParametersToSend.Name = "TabControlParametersToSend"
        Me.TabControlParametersToSend.SelectedIndex = 0
        Me.TabControlParametersToSend.Size = New System.Drawing.Size(539, 364)
        Me.TabControlParametersToSend.TabIndex = 30
        '
        'TabPageSendParameters
        '
        Me.TabPageSendParameters.Controls.Add(Me.ListBoxMessages)
        Me.TabPageSendParameters.Location = New System.Drawing.Point(4, 25)
        Me.TabPageSendParameters.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPageSendParameters.Name = "TabPageSendParameters"
        Me.TabPageSendParameters.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPageSendParameters.Size = New System.Drawing.Size(531, 335)
        Me.TabPageSendParameters.TabIndex = 0
        Me.TabPageSendParameters.Text = "Received Messages"
        Me.TabPageSendParameters.UseVisualStyleBackColor = True
        '
        'ListBoxMessages
        '
        Me.ListBoxMessages.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBoxMessages.FormattingEnabled = True
        Me.ListBoxMessages.ItemHeight = 16
        Me.ListBoxMessages.Location = New System.Drawing.Point(8, 7)
        Me.ListBoxMessages.Margin = New System.Windows.Forms.Padding(4)
        Me.ListBoxMessages.Name = "ListBoxMessages"
        Me.ListBoxMessages.Size = New System.Drawing.Size(511, 308)
        Me.ListBoxMessages.TabIndex = 0
        '
        'TabPageReceiveParameters
        '
        Me.TabPageReceiveParameters.Controls.Add(Me.ButtonDeleteRow)
        Me.TabPageReceiveParameters.Controls.Add(Me.DataGridViewParametersToSend)
        Me.TabPageReceiveParameters.Location = New System.Drawing.Point(4, 25)
        Me.TabPageReceiveParameters.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPageReceiveParameters.Name = "TabPageReceiveParameters"
        Me.TabPageReceiveParameters.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPageReceiveParameters.Size = New System.Drawing.Size(531, 335)
        Me.TabPageReceiveParameters.TabIndex = 1
        Me.TabPageReceiveParameters.Text = "Parameters to Send"
        Me.TabPageReceiveParameters.UseVisualStyleBackColor = True
        '
        'ButtonDeleteRow
        '
        Me.ButtonDeleteRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonDeleteRow.Location = New System.Drawing.Point(372, 288)
        Me.ButtonDeleteRow.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonDeleteRow.Name = "ButtonDeleteRow"
        Me.ButtonDeleteRow.Size = New System.Drawing.Size(148, 28)
        Me.ButtonDeleteRow.TabIndex = 34
        Me.ButtonDeleteRow.Text = "Delete Row"
        Me.ButtonDeleteRow.UseVisualStyleBackColor = True
        '
        'DataGridViewParametersToSend
        '
        Me.DataGridViewParametersToSend.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewParametersToSend.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewParametersToSend.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewParametersToSend.Location = New System.Drawing.Point(8, 7)
        Me.DataGridViewParametersToSend.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridViewParametersToSend.Name = "DataGridViewParametersToSend"
        Me.DataGridViewParametersToSend.RowHeadersWidth = 62
        Me.DataGridViewParametersToSend.Size = New System.Drawing.Size(512, 270)
        Me.DataGridViewParametersToSend.TabIndex = 0
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonSave.Location = New System.Drawing.Point(793, 444)
        Me.ButtonSave.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(100, 28)
        Me.ButtonSave.TabIndex = 25
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonCancel.Location = New System.Drawing.Point(20, 444)
        Me.ButtonCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(100, 28)
        Me.ButtonCancel.TabIndex = 24
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LabelIP
        '
        Me.LabelIP.AutoSize = True
        Me.LabelIP.ForeColor = System.Drawing.Color.Red
        Me.LabelIP.Location = New System.Drawing.Point(373, 52)
        Me.LabelIP.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelIP.Name = "LabelIP"
        Me.LabelIP.Size = New System.Drawing.Size(24, 17)
        Me.LabelIP.TabIndex = 35
        Me.LabelIP.Text = "IP:"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(575, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(318, 17)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Scan this QR Code with scanTXM App to connect"
        '
        'PictureBoxQRCode
        '
        Me.PictureBoxQRCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxQRCode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBoxQRCode.Location = New System.Drawing.Point(578, 118)
        Me.PictureBoxQRCode.Name = "PictureBoxQRCode"
        Me.PictureBoxQRCode.Size = New System.Drawing.Size(315, 315)
        Me.PictureBoxQRCode.TabIndex = 37
        Me.PictureBoxQRCode.TabStop = False
        '
        'FormPandaSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(919, 487)
        Me.Controls.Add(Me.PictureBoxQRCode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LabelIP)
        Me.Controls.Add(Me.ButtonStartListening)
        Me.Controls.Add(Me.RichTextBoxPort)
        Me.Controls.Add(Me.LabelPort)
        Me.Controls.Add(Me.CheckBoxUseEndOfTransmission)
        Me.Controls.Add(Me.TabControlParametersToSend)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "FormPandaSettings"
        Me.Text = "scanTXM & Panda Settings"
        Me.TabControlParametersToSend.ResumeLayout(False)
        Me.TabPageSendParameters.ResumeLayout(False)
        Me.TabPageReceiveParameters.ResumeLayout(False)
        CType(Me.DataGridViewParametersToSend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxQRCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonStartListening As Button
    Friend WithEvents RichTextBoxPort As RichTextBox
    Friend WithEvents LabelPort As Label
    Friend WithEvents CheckBoxUseEndOfTransmission As CheckBox
    Friend WithEvents TabControlParametersToSend As TabControl
    Friend WithEvents TabPageSendParameters As TabPage
    Friend WithEvents ListBoxMessages As ListBox
    Friend WithEvents TabPageReceiveParameters As TabPage
    Friend WithEvents DataGridViewParametersToSend As DataGridView
    Friend WithEvents ButtonSave As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonDeleteRow As Button
    Friend WithEvents LabelIP As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents PictureBoxQRCode As PictureBox
End Class
