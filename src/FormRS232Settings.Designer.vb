<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormRS232Settings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormRS232Settings))
        Me.LabelBaudRate = New System.Windows.Forms.Label()
        Me.LabelDatabits = New System.Windows.Forms.Label()
        Me.LabelHandshake = New System.Windows.Forms.Label()
        Me.LabelParity = New System.Windows.Forms.Label()
        Me.LabelStopbits = New System.Windows.Forms.Label()
        Me.TextBoxBaudRate = New System.Windows.Forms.TextBox()
        Me.ComboBoxDatabits = New System.Windows.Forms.ComboBox()
        Me.ComboBoxParity = New System.Windows.Forms.ComboBox()
        Me.ComboBoxStopBits = New System.Windows.Forms.ComboBox()
        Me.ComboBoxHandshake = New System.Windows.Forms.ComboBox()
        Me.GroupBoxFlowControl = New System.Windows.Forms.GroupBox()
        Me.CheckBoxRtsEnabled = New System.Windows.Forms.CheckBox()
        Me.CheckBoxDtrEnabled = New System.Windows.Forms.CheckBox()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.LabelComPort = New System.Windows.Forms.Label()
        Me.CheckBoxHostAcknowledgement = New System.Windows.Forms.CheckBox()
        Me.TextBoxValidResponse = New System.Windows.Forms.TextBox()
        Me.LabelValidResponse = New System.Windows.Forms.Label()
        Me.TextBoxFalseResponse = New System.Windows.Forms.TextBox()
        Me.LabelFalseResponse = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBoxType = New System.Windows.Forms.ComboBox()
        Me.ComboBoxComPort = New System.Windows.Forms.ComboBox()
        Me.GroupBoxFlowControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelBaudRate
        '
        Me.LabelBaudRate.AutoSize = True
        Me.LabelBaudRate.Location = New System.Drawing.Point(20, 65)
        Me.LabelBaudRate.Name = "LabelBaudRate"
        Me.LabelBaudRate.Size = New System.Drawing.Size(61, 13)
        Me.LabelBaudRate.TabIndex = 16
        Me.LabelBaudRate.Text = "Baud-Rate:"
        '
        'LabelDatabits
        '
        Me.LabelDatabits.AutoSize = True
        Me.LabelDatabits.Location = New System.Drawing.Point(32, 91)
        Me.LabelDatabits.Name = "LabelDatabits"
        Me.LabelDatabits.Size = New System.Drawing.Size(49, 13)
        Me.LabelDatabits.TabIndex = 17
        Me.LabelDatabits.Text = "Databits:"
        '
        'LabelHandshake
        '
        Me.LabelHandshake.AutoSize = True
        Me.LabelHandshake.Location = New System.Drawing.Point(16, 118)
        Me.LabelHandshake.Name = "LabelHandshake"
        Me.LabelHandshake.Size = New System.Drawing.Size(65, 13)
        Me.LabelHandshake.TabIndex = 18
        Me.LabelHandshake.Text = "Handshake:"
        '
        'LabelParity
        '
        Me.LabelParity.AutoSize = True
        Me.LabelParity.Location = New System.Drawing.Point(45, 145)
        Me.LabelParity.Name = "LabelParity"
        Me.LabelParity.Size = New System.Drawing.Size(36, 13)
        Me.LabelParity.TabIndex = 19
        Me.LabelParity.Text = "Parity:"
        '
        'LabelStopbits
        '
        Me.LabelStopbits.AutoSize = True
        Me.LabelStopbits.Location = New System.Drawing.Point(33, 172)
        Me.LabelStopbits.Name = "LabelStopbits"
        Me.LabelStopbits.Size = New System.Drawing.Size(48, 13)
        Me.LabelStopbits.TabIndex = 20
        Me.LabelStopbits.Text = "Stopbits:"
        '
        'TextBoxBaudRate
        '
        Me.TextBoxBaudRate.Location = New System.Drawing.Point(87, 62)
        Me.TextBoxBaudRate.Name = "TextBoxBaudRate"
        Me.TextBoxBaudRate.Size = New System.Drawing.Size(137, 20)
        Me.TextBoxBaudRate.TabIndex = 1
        '
        'ComboBoxDatabits
        '
        Me.ComboBoxDatabits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDatabits.FormattingEnabled = True
        Me.ComboBoxDatabits.Items.AddRange(New Object() {"8", "7", "6", "5"})
        Me.ComboBoxDatabits.Location = New System.Drawing.Point(87, 88)
        Me.ComboBoxDatabits.Name = "ComboBoxDatabits"
        Me.ComboBoxDatabits.Size = New System.Drawing.Size(137, 21)
        Me.ComboBoxDatabits.TabIndex = 2
        '
        'ComboBoxParity
        '
        Me.ComboBoxParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxParity.FormattingEnabled = True
        Me.ComboBoxParity.Items.AddRange(New Object() {"None", "Odd", "Even", "Mark", "Space"})
        Me.ComboBoxParity.Location = New System.Drawing.Point(87, 142)
        Me.ComboBoxParity.Name = "ComboBoxParity"
        Me.ComboBoxParity.Size = New System.Drawing.Size(137, 21)
        Me.ComboBoxParity.TabIndex = 4
        '
        'ComboBoxStopBits
        '
        Me.ComboBoxStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStopBits.FormattingEnabled = True
        Me.ComboBoxStopBits.Items.AddRange(New Object() {"None", "One", "OnePointFive", "Two"})
        Me.ComboBoxStopBits.Location = New System.Drawing.Point(87, 169)
        Me.ComboBoxStopBits.Name = "ComboBoxStopBits"
        Me.ComboBoxStopBits.Size = New System.Drawing.Size(137, 21)
        Me.ComboBoxStopBits.TabIndex = 5
        '
        'ComboBoxHandshake
        '
        Me.ComboBoxHandshake.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxHandshake.FormattingEnabled = True
        Me.ComboBoxHandshake.Items.AddRange(New Object() {"None", "RequestToSend", "RequestToSendXOnXOff", "XOnXOff"})
        Me.ComboBoxHandshake.Location = New System.Drawing.Point(87, 115)
        Me.ComboBoxHandshake.Name = "ComboBoxHandshake"
        Me.ComboBoxHandshake.Size = New System.Drawing.Size(137, 21)
        Me.ComboBoxHandshake.TabIndex = 3
        '
        'GroupBoxFlowControl
        '
        Me.GroupBoxFlowControl.Controls.Add(Me.CheckBoxRtsEnabled)
        Me.GroupBoxFlowControl.Controls.Add(Me.CheckBoxDtrEnabled)
        Me.GroupBoxFlowControl.Location = New System.Drawing.Point(12, 303)
        Me.GroupBoxFlowControl.Name = "GroupBoxFlowControl"
        Me.GroupBoxFlowControl.Size = New System.Drawing.Size(212, 49)
        Me.GroupBoxFlowControl.TabIndex = 9
        Me.GroupBoxFlowControl.TabStop = False
        Me.GroupBoxFlowControl.Text = "Flow Control"
        '
        'CheckBoxRtsEnabled
        '
        Me.CheckBoxRtsEnabled.AutoSize = True
        Me.CheckBoxRtsEnabled.Location = New System.Drawing.Point(143, 19)
        Me.CheckBoxRtsEnabled.Name = "CheckBoxRtsEnabled"
        Me.CheckBoxRtsEnabled.Size = New System.Drawing.Size(48, 17)
        Me.CheckBoxRtsEnabled.TabIndex = 1
        Me.CheckBoxRtsEnabled.Text = "RTS"
        Me.CheckBoxRtsEnabled.UseVisualStyleBackColor = True
        '
        'CheckBoxDtrEnabled
        '
        Me.CheckBoxDtrEnabled.AutoSize = True
        Me.CheckBoxDtrEnabled.Location = New System.Drawing.Point(23, 19)
        Me.CheckBoxDtrEnabled.Name = "CheckBoxDtrEnabled"
        Me.CheckBoxDtrEnabled.Size = New System.Drawing.Size(49, 17)
        Me.CheckBoxDtrEnabled.TabIndex = 0
        Me.CheckBoxDtrEnabled.Text = "DTR"
        Me.CheckBoxDtrEnabled.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(149, 358)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 13
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(12, 358)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 14
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LabelComPort
        '
        Me.LabelComPort.AutoSize = True
        Me.LabelComPort.Location = New System.Drawing.Point(25, 39)
        Me.LabelComPort.Name = "LabelComPort"
        Me.LabelComPort.Size = New System.Drawing.Size(56, 13)
        Me.LabelComPort.TabIndex = 15
        Me.LabelComPort.Text = "COM-Port:"
        '
        'CheckBoxHostAcknowledgement
        '
        Me.CheckBoxHostAcknowledgement.AutoSize = True
        Me.CheckBoxHostAcknowledgement.Location = New System.Drawing.Point(35, 196)
        Me.CheckBoxHostAcknowledgement.Name = "CheckBoxHostAcknowledgement"
        Me.CheckBoxHostAcknowledgement.Size = New System.Drawing.Size(139, 17)
        Me.CheckBoxHostAcknowledgement.TabIndex = 6
        Me.CheckBoxHostAcknowledgement.Text = "Host-Acknowledgement"
        Me.CheckBoxHostAcknowledgement.UseVisualStyleBackColor = True
        '
        'TextBoxValidResponse
        '
        Me.TextBoxValidResponse.Location = New System.Drawing.Point(12, 238)
        Me.TextBoxValidResponse.Name = "TextBoxValidResponse"
        Me.TextBoxValidResponse.Size = New System.Drawing.Size(212, 20)
        Me.TextBoxValidResponse.TabIndex = 7
        '
        'LabelValidResponse
        '
        Me.LabelValidResponse.AutoSize = True
        Me.LabelValidResponse.Location = New System.Drawing.Point(12, 222)
        Me.LabelValidResponse.Name = "LabelValidResponse"
        Me.LabelValidResponse.Size = New System.Drawing.Size(84, 13)
        Me.LabelValidResponse.TabIndex = 21
        Me.LabelValidResponse.Text = "Valid Response:"
        '
        'TextBoxFalseResponse
        '
        Me.TextBoxFalseResponse.Location = New System.Drawing.Point(12, 277)
        Me.TextBoxFalseResponse.Name = "TextBoxFalseResponse"
        Me.TextBoxFalseResponse.Size = New System.Drawing.Size(212, 20)
        Me.TextBoxFalseResponse.TabIndex = 8
        '
        'LabelFalseResponse
        '
        Me.LabelFalseResponse.AutoSize = True
        Me.LabelFalseResponse.Location = New System.Drawing.Point(9, 261)
        Me.LabelFalseResponse.Name = "LabelFalseResponse"
        Me.LabelFalseResponse.Size = New System.Drawing.Size(86, 13)
        Me.LabelFalseResponse.TabIndex = 22
        Me.LabelFalseResponse.Text = "False Response:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Device Type"
        '
        'ComboBoxType
        '
        Me.ComboBoxType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxType.FormattingEnabled = True
        Me.ComboBoxType.Items.AddRange(New Object() {"Generic", "Honeywell Xenon"})
        Me.ComboBoxType.Location = New System.Drawing.Point(87, 6)
        Me.ComboBoxType.Name = "ComboBoxType"
        Me.ComboBoxType.Size = New System.Drawing.Size(137, 21)
        Me.ComboBoxType.TabIndex = 24
        '
        'ComboBoxComPort
        '
        Me.ComboBoxComPort.FormattingEnabled = True
        Me.ComboBoxComPort.Location = New System.Drawing.Point(87, 35)
        Me.ComboBoxComPort.Name = "ComboBoxComPort"
        Me.ComboBoxComPort.Size = New System.Drawing.Size(137, 21)
        Me.ComboBoxComPort.TabIndex = 25
        '
        'FormRS232Settings
        '
        Me.AcceptButton = Me.ButtonSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(236, 393)
        Me.Controls.Add(Me.ComboBoxComPort)
        Me.Controls.Add(Me.ComboBoxType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxValidResponse)
        Me.Controls.Add(Me.LabelValidResponse)
        Me.Controls.Add(Me.TextBoxFalseResponse)
        Me.Controls.Add(Me.LabelFalseResponse)
        Me.Controls.Add(Me.CheckBoxHostAcknowledgement)
        Me.Controls.Add(Me.LabelComPort)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.GroupBoxFlowControl)
        Me.Controls.Add(Me.ComboBoxHandshake)
        Me.Controls.Add(Me.ComboBoxStopBits)
        Me.Controls.Add(Me.ComboBoxParity)
        Me.Controls.Add(Me.ComboBoxDatabits)
        Me.Controls.Add(Me.TextBoxBaudRate)
        Me.Controls.Add(Me.LabelStopbits)
        Me.Controls.Add(Me.LabelHandshake)
        Me.Controls.Add(Me.LabelParity)
        Me.Controls.Add(Me.LabelDatabits)
        Me.Controls.Add(Me.LabelBaudRate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormRS232Settings"
        Me.Text = "USB/RS232 Settings"
        Me.GroupBoxFlowControl.ResumeLayout(False)
        Me.GroupBoxFlowControl.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelBaudRate As Label
    Friend WithEvents LabelDatabits As Label
    Friend WithEvents LabelHandshake As Label
    Friend WithEvents LabelParity As Label
    Friend WithEvents LabelStopbits As Label
    Friend WithEvents TextBoxBaudRate As TextBox
    Friend WithEvents ComboBoxDatabits As ComboBox
    Friend WithEvents ComboBoxParity As ComboBox
    Friend WithEvents ComboBoxStopBits As ComboBox
    Friend WithEvents ComboBoxHandshake As ComboBox
    Friend WithEvents GroupBoxFlowControl As GroupBox
    Friend WithEvents ButtonSave As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents LabelComPort As Label
    Friend WithEvents CheckBoxHostAcknowledgement As CheckBox
    Friend WithEvents TextBoxValidResponse As TextBox
    Friend WithEvents LabelValidResponse As Label
    Friend WithEvents TextBoxFalseResponse As TextBox
    Friend WithEvents LabelFalseResponse As Label
    Friend WithEvents CheckBoxRtsEnabled As CheckBox
    Friend WithEvents CheckBoxDtrEnabled As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBoxType As ComboBox
    Friend WithEvents ComboBoxComPort As ComboBox
End Class
