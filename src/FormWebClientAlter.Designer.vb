<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWebClientAlter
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
        Me.LabelWebServiceServer = New System.Windows.Forms.Label()
        Me.RichTextBoxWebServiceServer = New System.Windows.Forms.RichTextBox()
        Me.LabelWebServicePort = New System.Windows.Forms.Label()
        Me.RichTextBoxWebServicePort = New System.Windows.Forms.RichTextBox()
        Me.CheckBoxWebServiceDnsLookup = New System.Windows.Forms.CheckBox()
        Me.LabelWebServiceComment = New System.Windows.Forms.Label()
        Me.RichTextBoxWebServiceComment = New System.Windows.Forms.RichTextBox()
        Me.TabControlParameters = New System.Windows.Forms.TabControl()
        Me.TabPageSendParameters = New System.Windows.Forms.TabPage()
        Me.ButtonSendReplaceValueForMarkedLine = New System.Windows.Forms.Button()
        Me.DataGridViewSendParameters = New System.Windows.Forms.DataGridView()
        Me.TabPageReceiveParameters = New System.Windows.Forms.TabPage()
        Me.DataGridViewReceiveParameters = New System.Windows.Forms.DataGridView()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.LabelWebServiceUser = New System.Windows.Forms.Label()
        Me.RichTextBoxWebServiceUser = New System.Windows.Forms.RichTextBox()
        Me.LabelWebServicePassword = New System.Windows.Forms.Label()
        Me.RichTextBoxWebServicePassword = New System.Windows.Forms.RichTextBox()
        Me.LabelWebServiceName = New System.Windows.Forms.Label()
        Me.RichTextBoxWebServiceName = New System.Windows.Forms.RichTextBox()
        Me.ButtonWebServiceTest = New System.Windows.Forms.Button()
        Me.LabelResponce = New System.Windows.Forms.Label()
        Me.LabelServerIP = New System.Windows.Forms.Label()
        Me.TabControlParameters.SuspendLayout()
        Me.TabPageSendParameters.SuspendLayout()
        CType(Me.DataGridViewSendParameters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageReceiveParameters.SuspendLayout()
        CType(Me.DataGridViewReceiveParameters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelWebServiceServer
        '
        Me.LabelWebServiceServer.AutoSize = True
        Me.LabelWebServiceServer.Location = New System.Drawing.Point(12, 63)
        Me.LabelWebServiceServer.Name = "LabelWebServiceServer"
        Me.LabelWebServiceServer.Size = New System.Drawing.Size(41, 13)
        Me.LabelWebServiceServer.TabIndex = 0
        Me.LabelWebServiceServer.Text = "Server:"
        '
        'RichTextBoxWebServiceServer
        '
        Me.RichTextBoxWebServiceServer.Location = New System.Drawing.Point(59, 60)
        Me.RichTextBoxWebServiceServer.Multiline = False
        Me.RichTextBoxWebServiceServer.Name = "RichTextBoxWebServiceServer"
        Me.RichTextBoxWebServiceServer.Size = New System.Drawing.Size(255, 20)
        Me.RichTextBoxWebServiceServer.TabIndex = 1
        Me.RichTextBoxWebServiceServer.Text = ""
        '
        'LabelWebServicePort
        '
        Me.LabelWebServicePort.AutoSize = True
        Me.LabelWebServicePort.Location = New System.Drawing.Point(371, 63)
        Me.LabelWebServicePort.Name = "LabelWebServicePort"
        Me.LabelWebServicePort.Size = New System.Drawing.Size(29, 13)
        Me.LabelWebServicePort.TabIndex = 2
        Me.LabelWebServicePort.Text = "Port:"
        '
        'RichTextBoxWebServicePort
        '
        Me.RichTextBoxWebServicePort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxWebServicePort.Location = New System.Drawing.Point(406, 60)
        Me.RichTextBoxWebServicePort.Multiline = False
        Me.RichTextBoxWebServicePort.Name = "RichTextBoxWebServicePort"
        Me.RichTextBoxWebServicePort.Size = New System.Drawing.Size(143, 20)
        Me.RichTextBoxWebServicePort.TabIndex = 3
        Me.RichTextBoxWebServicePort.Text = ""
        '
        'CheckBoxWebServiceDnsLookup
        '
        Me.CheckBoxWebServiceDnsLookup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxWebServiceDnsLookup.AutoSize = True
        Me.CheckBoxWebServiceDnsLookup.Location = New System.Drawing.Point(577, 62)
        Me.CheckBoxWebServiceDnsLookup.Name = "CheckBoxWebServiceDnsLookup"
        Me.CheckBoxWebServiceDnsLookup.Size = New System.Drawing.Size(88, 17)
        Me.CheckBoxWebServiceDnsLookup.TabIndex = 4
        Me.CheckBoxWebServiceDnsLookup.Text = "DNS Lookup"
        Me.CheckBoxWebServiceDnsLookup.UseVisualStyleBackColor = True
        '
        'LabelWebServiceComment
        '
        Me.LabelWebServiceComment.AutoSize = True
        Me.LabelWebServiceComment.Location = New System.Drawing.Point(346, 26)
        Me.LabelWebServiceComment.Name = "LabelWebServiceComment"
        Me.LabelWebServiceComment.Size = New System.Drawing.Size(54, 13)
        Me.LabelWebServiceComment.TabIndex = 5
        Me.LabelWebServiceComment.Text = "Comment:"
        '
        'RichTextBoxWebServiceComment
        '
        Me.RichTextBoxWebServiceComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxWebServiceComment.Location = New System.Drawing.Point(406, 23)
        Me.RichTextBoxWebServiceComment.Multiline = False
        Me.RichTextBoxWebServiceComment.Name = "RichTextBoxWebServiceComment"
        Me.RichTextBoxWebServiceComment.Size = New System.Drawing.Size(255, 20)
        Me.RichTextBoxWebServiceComment.TabIndex = 6
        Me.RichTextBoxWebServiceComment.Text = ""
        '
        'TabControlParameters
        '
        Me.TabControlParameters.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlParameters.Controls.Add(Me.TabPageSendParameters)
        Me.TabControlParameters.Controls.Add(Me.TabPageReceiveParameters)
        Me.TabControlParameters.Location = New System.Drawing.Point(15, 130)
        Me.TabControlParameters.Name = "TabControlParameters"
        Me.TabControlParameters.SelectedIndex = 0
        Me.TabControlParameters.Size = New System.Drawing.Size(650, 216)
        Me.TabControlParameters.TabIndex = 7
        '
        'TabPageSendParameters
        '
        Me.TabPageSendParameters.Controls.Add(Me.ButtonSendReplaceValueForMarkedLine)
        Me.TabPageSendParameters.Controls.Add(Me.DataGridViewSendParameters)
        Me.TabPageSendParameters.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSendParameters.Name = "TabPageSendParameters"
        Me.TabPageSendParameters.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSendParameters.Size = New System.Drawing.Size(642, 190)
        Me.TabPageSendParameters.TabIndex = 0
        Me.TabPageSendParameters.Text = "Parameters to Send"
        Me.TabPageSendParameters.UseVisualStyleBackColor = True
        '
        'ButtonSendReplaceValueForMarkedLine
        '
        Me.ButtonSendReplaceValueForMarkedLine.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSendReplaceValueForMarkedLine.Location = New System.Drawing.Point(5, 161)
        Me.ButtonSendReplaceValueForMarkedLine.Name = "ButtonSendReplaceValueForMarkedLine"
        Me.ButtonSendReplaceValueForMarkedLine.Size = New System.Drawing.Size(268, 23)
        Me.ButtonSendReplaceValueForMarkedLine.TabIndex = 4
        Me.ButtonSendReplaceValueForMarkedLine.Text = "Replace Value for marked Cell"
        Me.ButtonSendReplaceValueForMarkedLine.UseVisualStyleBackColor = True
        '
        'DataGridViewSendParameters
        '
        Me.DataGridViewSendParameters.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewSendParameters.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewSendParameters.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewSendParameters.Location = New System.Drawing.Point(6, 6)
        Me.DataGridViewSendParameters.Name = "DataGridViewSendParameters"
        Me.DataGridViewSendParameters.Size = New System.Drawing.Size(630, 149)
        Me.DataGridViewSendParameters.TabIndex = 0
        '
        'TabPageReceiveParameters
        '
        Me.TabPageReceiveParameters.Controls.Add(Me.DataGridViewReceiveParameters)
        Me.TabPageReceiveParameters.Location = New System.Drawing.Point(4, 22)
        Me.TabPageReceiveParameters.Name = "TabPageReceiveParameters"
        Me.TabPageReceiveParameters.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageReceiveParameters.Size = New System.Drawing.Size(642, 190)
        Me.TabPageReceiveParameters.TabIndex = 1
        Me.TabPageReceiveParameters.Text = "Parameters to Receive"
        Me.TabPageReceiveParameters.UseVisualStyleBackColor = True
        '
        'DataGridViewReceiveParameters
        '
        Me.DataGridViewReceiveParameters.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewReceiveParameters.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewReceiveParameters.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewReceiveParameters.Location = New System.Drawing.Point(6, 6)
        Me.DataGridViewReceiveParameters.Name = "DataGridViewReceiveParameters"
        Me.DataGridViewReceiveParameters.Size = New System.Drawing.Size(630, 178)
        Me.DataGridViewReceiveParameters.TabIndex = 0
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonCancel.Location = New System.Drawing.Point(24, 361)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 8
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonSave.Location = New System.Drawing.Point(580, 361)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 9
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'LabelWebServiceUser
        '
        Me.LabelWebServiceUser.AutoSize = True
        Me.LabelWebServiceUser.Location = New System.Drawing.Point(21, 96)
        Me.LabelWebServiceUser.Name = "LabelWebServiceUser"
        Me.LabelWebServiceUser.Size = New System.Drawing.Size(32, 13)
        Me.LabelWebServiceUser.TabIndex = 10
        Me.LabelWebServiceUser.Text = "User:"
        '
        'RichTextBoxWebServiceUser
        '
        Me.RichTextBoxWebServiceUser.Location = New System.Drawing.Point(59, 93)
        Me.RichTextBoxWebServiceUser.Multiline = False
        Me.RichTextBoxWebServiceUser.Name = "RichTextBoxWebServiceUser"
        Me.RichTextBoxWebServiceUser.Size = New System.Drawing.Size(255, 20)
        Me.RichTextBoxWebServiceUser.TabIndex = 11
        Me.RichTextBoxWebServiceUser.Text = ""
        '
        'LabelWebServicePassword
        '
        Me.LabelWebServicePassword.AutoSize = True
        Me.LabelWebServicePassword.Location = New System.Drawing.Point(344, 96)
        Me.LabelWebServicePassword.Name = "LabelWebServicePassword"
        Me.LabelWebServicePassword.Size = New System.Drawing.Size(56, 13)
        Me.LabelWebServicePassword.TabIndex = 12
        Me.LabelWebServicePassword.Text = "Password:"
        '
        'RichTextBoxWebServicePassword
        '
        Me.RichTextBoxWebServicePassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxWebServicePassword.Location = New System.Drawing.Point(406, 93)
        Me.RichTextBoxWebServicePassword.Multiline = False
        Me.RichTextBoxWebServicePassword.Name = "RichTextBoxWebServicePassword"
        Me.RichTextBoxWebServicePassword.Size = New System.Drawing.Size(255, 20)
        Me.RichTextBoxWebServicePassword.TabIndex = 13
        Me.RichTextBoxWebServicePassword.Text = ""
        '
        'LabelWebServiceName
        '
        Me.LabelWebServiceName.AutoSize = True
        Me.LabelWebServiceName.Location = New System.Drawing.Point(14, 26)
        Me.LabelWebServiceName.Name = "LabelWebServiceName"
        Me.LabelWebServiceName.Size = New System.Drawing.Size(38, 13)
        Me.LabelWebServiceName.TabIndex = 14
        Me.LabelWebServiceName.Text = "Name:"
        '
        'RichTextBoxWebServiceName
        '
        Me.RichTextBoxWebServiceName.Location = New System.Drawing.Point(59, 26)
        Me.RichTextBoxWebServiceName.Multiline = False
        Me.RichTextBoxWebServiceName.Name = "RichTextBoxWebServiceName"
        Me.RichTextBoxWebServiceName.Size = New System.Drawing.Size(255, 20)
        Me.RichTextBoxWebServiceName.TabIndex = 15
        Me.RichTextBoxWebServiceName.Text = ""
        '
        'ButtonWebServiceTest
        '
        Me.ButtonWebServiceTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonWebServiceTest.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ButtonWebServiceTest.Location = New System.Drawing.Point(291, 361)
        Me.ButtonWebServiceTest.Name = "ButtonWebServiceTest"
        Me.ButtonWebServiceTest.Size = New System.Drawing.Size(109, 23)
        Me.ButtonWebServiceTest.TabIndex = 16
        Me.ButtonWebServiceTest.Text = "Test"
        Me.ButtonWebServiceTest.UseVisualStyleBackColor = True
        '
        'LabelResponce
        '
        Me.LabelResponce.AutoSize = True
        Me.LabelResponce.Location = New System.Drawing.Point(12, 6)
        Me.LabelResponce.Name = "LabelResponce"
        Me.LabelResponce.Size = New System.Drawing.Size(59, 13)
        Me.LabelResponce.TabIndex = 1
        Me.LabelResponce.Text = "Responce:"
        '
        'LabelServerIP
        '
        Me.LabelServerIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelServerIP.AutoSize = True
        Me.LabelServerIP.Location = New System.Drawing.Point(132, 366)
        Me.LabelServerIP.Name = "LabelServerIP"
        Me.LabelServerIP.Size = New System.Drawing.Size(54, 13)
        Me.LabelServerIP.TabIndex = 17
        Me.LabelServerIP.Text = "Server IP:"
        '
        'FormWebClientAlter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 396)
        Me.Controls.Add(Me.LabelServerIP)
        Me.Controls.Add(Me.LabelResponce)
        Me.Controls.Add(Me.ButtonWebServiceTest)
        Me.Controls.Add(Me.RichTextBoxWebServiceName)
        Me.Controls.Add(Me.LabelWebServiceName)
        Me.Controls.Add(Me.RichTextBoxWebServicePassword)
        Me.Controls.Add(Me.LabelWebServicePassword)
        Me.Controls.Add(Me.RichTextBoxWebServiceUser)
        Me.Controls.Add(Me.LabelWebServiceUser)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.TabControlParameters)
        Me.Controls.Add(Me.RichTextBoxWebServiceComment)
        Me.Controls.Add(Me.LabelWebServiceComment)
        Me.Controls.Add(Me.CheckBoxWebServiceDnsLookup)
        Me.Controls.Add(Me.RichTextBoxWebServicePort)
        Me.Controls.Add(Me.LabelWebServicePort)
        Me.Controls.Add(Me.RichTextBoxWebServiceServer)
        Me.Controls.Add(Me.LabelWebServiceServer)
        Me.Name = "FormWebClientAlter"
        Me.Text = "Edit WebClient"
        Me.TabControlParameters.ResumeLayout(False)
        Me.TabPageSendParameters.ResumeLayout(False)
        CType(Me.DataGridViewSendParameters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageReceiveParameters.ResumeLayout(False)
        CType(Me.DataGridViewReceiveParameters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelWebServiceServer As Label
    Friend WithEvents RichTextBoxWebServiceServer As RichTextBox
    Friend WithEvents LabelWebServicePort As Label
    Friend WithEvents RichTextBoxWebServicePort As RichTextBox
    Friend WithEvents CheckBoxWebServiceDnsLookup As CheckBox
    Friend WithEvents LabelWebServiceComment As Label
    Friend WithEvents RichTextBoxWebServiceComment As RichTextBox
    Friend WithEvents TabControlParameters As TabControl
    Friend WithEvents TabPageSendParameters As TabPage
    Friend WithEvents TabPageReceiveParameters As TabPage
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonSave As Button
    Friend WithEvents DataGridViewSendParameters As DataGridView
    Friend WithEvents DataGridViewReceiveParameters As DataGridView
    Friend WithEvents LabelWebServiceUser As Label
    Friend WithEvents RichTextBoxWebServiceUser As RichTextBox
    Friend WithEvents LabelWebServicePassword As Label
    Friend WithEvents RichTextBoxWebServicePassword As RichTextBox
    Friend WithEvents LabelWebServiceName As Label
    Friend WithEvents RichTextBoxWebServiceName As RichTextBox
    Friend WithEvents ButtonWebServiceTest As Button
    Friend WithEvents ButtonSendReplaceValueForMarkedLine As Button
    Friend WithEvents LabelResponce As Label
    Friend WithEvents LabelServerIP As Label
End Class
