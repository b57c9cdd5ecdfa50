<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSymbolScanner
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSymbolScanner))
        Me.ListBoxMesseges = New System.Windows.Forms.ListBox()
        Me.ButtonTest = New System.Windows.Forms.Button()
        Me.ComboBoxTon = New System.Windows.Forms.ComboBox()
        Me.ButtonLed = New System.Windows.Forms.Button()
        Me.ComboBoxLed = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBarcode = New System.Windows.Forms.TextBox()
        Me.TextBoxBarcodeType = New System.Windows.Forms.TextBox()
        Me.LabelScannerModel = New System.Windows.Forms.Label()
        Me.TextBoxScannerName = New System.Windows.Forms.TextBox()
        Me.ButtonSaveScanner = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ButtonRefresh = New System.Windows.Forms.Button()
        Me.DataGridViewConnectedScanners = New System.Windows.Forms.DataGridView()
        Me.LabelSerialNumber = New System.Windows.Forms.Label()
        Me.TextBoxSerialNumber = New System.Windows.Forms.TextBox()
        Me.LabelID = New System.Windows.Forms.Label()
        Me.TextBoxScannerID = New System.Windows.Forms.TextBox()
        Me.GroupBoxChoosedScanner = New System.Windows.Forms.GroupBox()
        Me.CheckBoxHostAcknowledgement = New System.Windows.Forms.CheckBox()
        Me.ButtonDefaultRejectSequence = New System.Windows.Forms.Button()
        Me.ButtonDefaultAcceptSequence = New System.Windows.Forms.Button()
        Me.TextBoxTestValue = New System.Windows.Forms.TextBox()
        Me.ButtonTestAction = New System.Windows.Forms.Button()
        Me.CheckBoxPromptOnError = New System.Windows.Forms.CheckBox()
        Me.LabelAcceptSequence = New System.Windows.Forms.Label()
        Me.LabelRejectSequencev = New System.Windows.Forms.Label()
        Me.TextBoxAcceptSequence = New System.Windows.Forms.TextBox()
        Me.TextBoxRejectSequence = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ButtonRunAcceptSequence = New System.Windows.Forms.Button()
        Me.ButtonRunRejectSequence = New System.Windows.Forms.Button()
        Me.GroupBoxTesting = New System.Windows.Forms.GroupBox()
        Me.CheckBoxAllScanners = New System.Windows.Forms.CheckBox()
        Me.LinkLabelTestActionHelp = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridViewConnectedScanners, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxChoosedScanner.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBoxTesting.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBoxMesseges
        '
        Me.ListBoxMesseges.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListBoxMesseges.FormattingEnabled = True
        Me.ListBoxMesseges.Location = New System.Drawing.Point(5, 14)
        Me.ListBoxMesseges.Margin = New System.Windows.Forms.Padding(2)
        Me.ListBoxMesseges.Name = "ListBoxMesseges"
        Me.ListBoxMesseges.Size = New System.Drawing.Size(300, 173)
        Me.ListBoxMesseges.TabIndex = 0
        '
        'ButtonTest
        '
        Me.ButtonTest.Location = New System.Drawing.Point(16, 18)
        Me.ButtonTest.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonTest.Name = "ButtonTest"
        Me.ButtonTest.Size = New System.Drawing.Size(81, 21)
        Me.ButtonTest.TabIndex = 1
        Me.ButtonTest.Text = "Test Beep"
        Me.ButtonTest.UseVisualStyleBackColor = True
        '
        'ComboBoxTon
        '
        Me.ComboBoxTon.FormattingEnabled = True
        Me.ComboBoxTon.Location = New System.Drawing.Point(115, 18)
        Me.ComboBoxTon.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBoxTon.Name = "ComboBoxTon"
        Me.ComboBoxTon.Size = New System.Drawing.Size(183, 21)
        Me.ComboBoxTon.TabIndex = 2
        '
        'ButtonLed
        '
        Me.ButtonLed.Location = New System.Drawing.Point(16, 43)
        Me.ButtonLed.Margin = New System.Windows.Forms.Padding(2)
        Me.ButtonLed.Name = "ButtonLed"
        Me.ButtonLed.Size = New System.Drawing.Size(81, 21)
        Me.ButtonLed.TabIndex = 3
        Me.ButtonLed.Text = "Test LED"
        Me.ButtonLed.UseVisualStyleBackColor = True
        '
        'ComboBoxLed
        '
        Me.ComboBoxLed.FormattingEnabled = True
        Me.ComboBoxLed.Location = New System.Drawing.Point(115, 44)
        Me.ComboBoxLed.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBoxLed.Name = "ComboBoxLed"
        Me.ComboBoxLed.Size = New System.Drawing.Size(183, 21)
        Me.ComboBoxLed.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 72)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Decoded Barcode"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 96)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Barcode Type"
        '
        'txtBarcode
        '
        Me.txtBarcode.Location = New System.Drawing.Point(115, 69)
        Me.txtBarcode.Margin = New System.Windows.Forms.Padding(2)
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(183, 20)
        Me.txtBarcode.TabIndex = 7
        '
        'TextBoxBarcodeType
        '
        Me.TextBoxBarcodeType.Location = New System.Drawing.Point(115, 93)
        Me.TextBoxBarcodeType.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxBarcodeType.Name = "TextBoxBarcodeType"
        Me.TextBoxBarcodeType.Size = New System.Drawing.Size(183, 20)
        Me.TextBoxBarcodeType.TabIndex = 8
        '
        'LabelScannerModel
        '
        Me.LabelScannerModel.AutoSize = True
        Me.LabelScannerModel.Location = New System.Drawing.Point(13, 22)
        Me.LabelScannerModel.Name = "LabelScannerModel"
        Me.LabelScannerModel.Size = New System.Drawing.Size(79, 13)
        Me.LabelScannerModel.TabIndex = 11
        Me.LabelScannerModel.Text = "Scanner Model"
        '
        'TextBoxScannerName
        '
        Me.TextBoxScannerName.Location = New System.Drawing.Point(115, 19)
        Me.TextBoxScannerName.Name = "TextBoxScannerName"
        Me.TextBoxScannerName.ReadOnly = True
        Me.TextBoxScannerName.Size = New System.Drawing.Size(183, 20)
        Me.TextBoxScannerName.TabIndex = 12
        '
        'ButtonSaveScanner
        '
        Me.ButtonSaveScanner.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSaveScanner.Location = New System.Drawing.Point(706, 580)
        Me.ButtonSaveScanner.Name = "ButtonSaveScanner"
        Me.ButtonSaveScanner.Size = New System.Drawing.Size(81, 21)
        Me.ButtonSaveScanner.TabIndex = 14
        Me.ButtonSaveScanner.Text = "Save"
        Me.ButtonSaveScanner.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(11, 580)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(81, 21)
        Me.ButtonCancel.TabIndex = 15
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.CheckBoxAllScanners)
        Me.GroupBox1.Controls.Add(Me.ButtonRefresh)
        Me.GroupBox1.Controls.Add(Me.DataGridViewConnectedScanners)
        Me.GroupBox1.Location = New System.Drawing.Point(331, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(456, 559)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Connected Scanners"
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRefresh.Location = New System.Drawing.Point(369, 524)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(81, 21)
        Me.ButtonRefresh.TabIndex = 17
        Me.ButtonRefresh.Text = "Refresh"
        Me.ButtonRefresh.UseVisualStyleBackColor = True
        '
        'DataGridViewConnectedScanners
        '
        Me.DataGridViewConnectedScanners.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewConnectedScanners.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewConnectedScanners.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewConnectedScanners.Location = New System.Drawing.Point(6, 19)
        Me.DataGridViewConnectedScanners.Name = "DataGridViewConnectedScanners"
        Me.DataGridViewConnectedScanners.Size = New System.Drawing.Size(444, 495)
        Me.DataGridViewConnectedScanners.TabIndex = 17
        '
        'LabelSerialNumber
        '
        Me.LabelSerialNumber.AutoSize = True
        Me.LabelSerialNumber.Location = New System.Drawing.Point(13, 53)
        Me.LabelSerialNumber.Name = "LabelSerialNumber"
        Me.LabelSerialNumber.Size = New System.Drawing.Size(73, 13)
        Me.LabelSerialNumber.TabIndex = 17
        Me.LabelSerialNumber.Text = "Serial Number"
        '
        'TextBoxSerialNumber
        '
        Me.TextBoxSerialNumber.Location = New System.Drawing.Point(115, 50)
        Me.TextBoxSerialNumber.Name = "TextBoxSerialNumber"
        Me.TextBoxSerialNumber.ReadOnly = True
        Me.TextBoxSerialNumber.Size = New System.Drawing.Size(183, 20)
        Me.TextBoxSerialNumber.TabIndex = 18
        '
        'LabelID
        '
        Me.LabelID.AutoSize = True
        Me.LabelID.Location = New System.Drawing.Point(13, 88)
        Me.LabelID.Name = "LabelID"
        Me.LabelID.Size = New System.Drawing.Size(61, 13)
        Me.LabelID.TabIndex = 19
        Me.LabelID.Text = "Scanner ID"
        '
        'TextBoxScannerID
        '
        Me.TextBoxScannerID.Location = New System.Drawing.Point(115, 85)
        Me.TextBoxScannerID.Name = "TextBoxScannerID"
        Me.TextBoxScannerID.ReadOnly = True
        Me.TextBoxScannerID.Size = New System.Drawing.Size(183, 20)
        Me.TextBoxScannerID.TabIndex = 20
        '
        'GroupBoxChoosedScanner
        '
        Me.GroupBoxChoosedScanner.Controls.Add(Me.ButtonRunAcceptSequence)
        Me.GroupBoxChoosedScanner.Controls.Add(Me.ButtonRunRejectSequence)
        Me.GroupBoxChoosedScanner.Controls.Add(Me.CheckBoxHostAcknowledgement)
        Me.GroupBoxChoosedScanner.Controls.Add(Me.ButtonDefaultRejectSequence)
        Me.GroupBoxChoosedScanner.Controls.Add(Me.ButtonDefaultAcceptSequence)
        Me.GroupBoxChoosedScanner.Controls.Add(Me.CheckBoxPromptOnError)
        Me.GroupBoxChoosedScanner.Controls.Add(Me.LabelAcceptSequence)
        Me.GroupBoxChoosedScanner.Controls.Add(Me.LabelRejectSequencev)
        Me.GroupBoxChoosedScanner.Controls.Add(Me.TextBoxAcceptSequence)
        Me.GroupBoxChoosedScanner.Controls.Add(Me.TextBoxRejectSequence)
        Me.GroupBoxChoosedScanner.Controls.Add(Me.TextBoxScannerName)
        Me.GroupBoxChoosedScanner.Controls.Add(Me.TextBoxScannerID)
        Me.GroupBoxChoosedScanner.Controls.Add(Me.LabelID)
        Me.GroupBoxChoosedScanner.Controls.Add(Me.TextBoxSerialNumber)
        Me.GroupBoxChoosedScanner.Controls.Add(Me.LabelSerialNumber)
        Me.GroupBoxChoosedScanner.Controls.Add(Me.LabelScannerModel)
        Me.GroupBoxChoosedScanner.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxChoosedScanner.Name = "GroupBoxChoosedScanner"
        Me.GroupBoxChoosedScanner.Size = New System.Drawing.Size(310, 198)
        Me.GroupBoxChoosedScanner.TabIndex = 21
        Me.GroupBoxChoosedScanner.TabStop = False
        Me.GroupBoxChoosedScanner.Text = "Selected Scanner"
        '
        'CheckBoxHostAcknowledgement
        '
        Me.CheckBoxHostAcknowledgement.AutoSize = True
        Me.CheckBoxHostAcknowledgement.Location = New System.Drawing.Point(158, 170)
        Me.CheckBoxHostAcknowledgement.Name = "CheckBoxHostAcknowledgement"
        Me.CheckBoxHostAcknowledgement.Size = New System.Drawing.Size(139, 17)
        Me.CheckBoxHostAcknowledgement.TabIndex = 30
        Me.CheckBoxHostAcknowledgement.Text = "Host-Acknowledgement"
        Me.CheckBoxHostAcknowledgement.UseVisualStyleBackColor = True
        '
        'ButtonDefaultRejectSequence
        '
        Me.ButtonDefaultRejectSequence.Location = New System.Drawing.Point(196, 141)
        Me.ButtonDefaultRejectSequence.Name = "ButtonDefaultRejectSequence"
        Me.ButtonDefaultRejectSequence.Size = New System.Drawing.Size(58, 23)
        Me.ButtonDefaultRejectSequence.TabIndex = 29
        Me.ButtonDefaultRejectSequence.Text = "Default"
        Me.ButtonDefaultRejectSequence.UseVisualStyleBackColor = True
        '
        'ButtonDefaultAcceptSequence
        '
        Me.ButtonDefaultAcceptSequence.Location = New System.Drawing.Point(195, 112)
        Me.ButtonDefaultAcceptSequence.Name = "ButtonDefaultAcceptSequence"
        Me.ButtonDefaultAcceptSequence.Size = New System.Drawing.Size(58, 23)
        Me.ButtonDefaultAcceptSequence.TabIndex = 28
        Me.ButtonDefaultAcceptSequence.Text = "Default"
        Me.ButtonDefaultAcceptSequence.UseVisualStyleBackColor = True
        '
        'TextBoxTestValue
        '
        Me.TextBoxTestValue.Location = New System.Drawing.Point(115, 118)
        Me.TextBoxTestValue.Name = "TextBoxTestValue"
        Me.TextBoxTestValue.Size = New System.Drawing.Size(76, 20)
        Me.TextBoxTestValue.TabIndex = 27
        '
        'ButtonTestAction
        '
        Me.ButtonTestAction.Location = New System.Drawing.Point(16, 116)
        Me.ButtonTestAction.Name = "ButtonTestAction"
        Me.ButtonTestAction.Size = New System.Drawing.Size(81, 23)
        Me.ButtonTestAction.TabIndex = 26
        Me.ButtonTestAction.Text = "Test Action"
        Me.ButtonTestAction.UseVisualStyleBackColor = True
        '
        'CheckBoxPromptOnError
        '
        Me.CheckBoxPromptOnError.AutoSize = True
        Me.CheckBoxPromptOnError.Location = New System.Drawing.Point(16, 170)
        Me.CheckBoxPromptOnError.Name = "CheckBoxPromptOnError"
        Me.CheckBoxPromptOnError.Size = New System.Drawing.Size(99, 17)
        Me.CheckBoxPromptOnError.TabIndex = 25
        Me.CheckBoxPromptOnError.Text = "Prompt on Error"
        Me.CheckBoxPromptOnError.UseVisualStyleBackColor = True
        '
        'LabelAcceptSequence
        '
        Me.LabelAcceptSequence.AutoSize = True
        Me.LabelAcceptSequence.Location = New System.Drawing.Point(13, 117)
        Me.LabelAcceptSequence.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelAcceptSequence.Name = "LabelAcceptSequence"
        Me.LabelAcceptSequence.Size = New System.Drawing.Size(93, 13)
        Me.LabelAcceptSequence.TabIndex = 21
        Me.LabelAcceptSequence.Text = "Accept Sequence"
        '
        'LabelRejectSequencev
        '
        Me.LabelRejectSequencev.AutoSize = True
        Me.LabelRejectSequencev.Location = New System.Drawing.Point(13, 146)
        Me.LabelRejectSequencev.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LabelRejectSequencev.Name = "LabelRejectSequencev"
        Me.LabelRejectSequencev.Size = New System.Drawing.Size(90, 13)
        Me.LabelRejectSequencev.TabIndex = 22
        Me.LabelRejectSequencev.Text = "Reject Sequence"
        '
        'TextBoxAcceptSequence
        '
        Me.TextBoxAcceptSequence.Location = New System.Drawing.Point(115, 114)
        Me.TextBoxAcceptSequence.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxAcceptSequence.Name = "TextBoxAcceptSequence"
        Me.TextBoxAcceptSequence.Size = New System.Drawing.Size(76, 20)
        Me.TextBoxAcceptSequence.TabIndex = 23
        Me.TextBoxAcceptSequence.Text = "0"
        '
        'TextBoxRejectSequence
        '
        Me.TextBoxRejectSequence.Location = New System.Drawing.Point(115, 143)
        Me.TextBoxRejectSequence.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBoxRejectSequence.Name = "TextBoxRejectSequence"
        Me.TextBoxRejectSequence.Size = New System.Drawing.Size(76, 20)
        Me.TextBoxRejectSequence.TabIndex = 24
        Me.TextBoxRejectSequence.Text = "6,62"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ListBoxMesseges)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 373)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(310, 198)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Log"
        '
        'ButtonRunAcceptSequence
        '
        Me.ButtonRunAcceptSequence.Location = New System.Drawing.Point(259, 111)
        Me.ButtonRunAcceptSequence.Name = "ButtonRunAcceptSequence"
        Me.ButtonRunAcceptSequence.Size = New System.Drawing.Size(39, 23)
        Me.ButtonRunAcceptSequence.TabIndex = 31
        Me.ButtonRunAcceptSequence.Text = "Run"
        Me.ButtonRunAcceptSequence.UseVisualStyleBackColor = True
        '
        'ButtonRunRejectSequence
        '
        Me.ButtonRunRejectSequence.Location = New System.Drawing.Point(260, 141)
        Me.ButtonRunRejectSequence.Name = "ButtonRunRejectSequence"
        Me.ButtonRunRejectSequence.Size = New System.Drawing.Size(38, 23)
        Me.ButtonRunRejectSequence.TabIndex = 32
        Me.ButtonRunRejectSequence.Text = "Run"
        Me.ButtonRunRejectSequence.UseVisualStyleBackColor = True
        '
        'GroupBoxTesting
        '
        Me.GroupBoxTesting.Controls.Add(Me.LinkLabelTestActionHelp)
        Me.GroupBoxTesting.Controls.Add(Me.ButtonTest)
        Me.GroupBoxTesting.Controls.Add(Me.ComboBoxTon)
        Me.GroupBoxTesting.Controls.Add(Me.ButtonLed)
        Me.GroupBoxTesting.Controls.Add(Me.ComboBoxLed)
        Me.GroupBoxTesting.Controls.Add(Me.Label1)
        Me.GroupBoxTesting.Controls.Add(Me.TextBoxTestValue)
        Me.GroupBoxTesting.Controls.Add(Me.Label2)
        Me.GroupBoxTesting.Controls.Add(Me.ButtonTestAction)
        Me.GroupBoxTesting.Controls.Add(Me.txtBarcode)
        Me.GroupBoxTesting.Controls.Add(Me.TextBoxBarcodeType)
        Me.GroupBoxTesting.Location = New System.Drawing.Point(12, 216)
        Me.GroupBoxTesting.Name = "GroupBoxTesting"
        Me.GroupBoxTesting.Size = New System.Drawing.Size(310, 151)
        Me.GroupBoxTesting.TabIndex = 33
        Me.GroupBoxTesting.TabStop = False
        Me.GroupBoxTesting.Text = "Testing"
        '
        'CheckBoxAllScanners
        '
        Me.CheckBoxAllScanners.AutoSize = True
        Me.CheckBoxAllScanners.Location = New System.Drawing.Point(248, 527)
        Me.CheckBoxAllScanners.Name = "CheckBoxAllScanners"
        Me.CheckBoxAllScanners.Size = New System.Drawing.Size(115, 17)
        Me.CheckBoxAllScanners.TabIndex = 34
        Me.CheckBoxAllScanners.Text = "Show All Scanners"
        Me.CheckBoxAllScanners.UseVisualStyleBackColor = True
        '
        'LinkLabelTestActionHelp
        '
        Me.LinkLabelTestActionHelp.AutoSize = True
        Me.LinkLabelTestActionHelp.Location = New System.Drawing.Point(197, 121)
        Me.LinkLabelTestActionHelp.Name = "LinkLabelTestActionHelp"
        Me.LinkLabelTestActionHelp.Size = New System.Drawing.Size(13, 13)
        Me.LinkLabelTestActionHelp.TabIndex = 35
        Me.LinkLabelTestActionHelp.TabStop = True
        Me.LinkLabelTestActionHelp.Text = "?"
        '
        'FormSymbolScanner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(797, 613)
        Me.Controls.Add(Me.GroupBoxTesting)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBoxChoosedScanner)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSaveScanner)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "FormSymbolScanner"
        Me.Text = "Edit Zebra Scanner"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridViewConnectedScanners, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxChoosedScanner.ResumeLayout(False)
        Me.GroupBoxChoosedScanner.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBoxTesting.ResumeLayout(False)
        Me.GroupBoxTesting.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ButtonTest As Button
    Friend WithEvents ComboBoxTon As ComboBox
    Friend WithEvents ButtonLed As Button
    Friend WithEvents ComboBoxLed As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtBarcode As TextBox
    Friend WithEvents TextBoxBarcodeType As TextBox
    Friend WithEvents LabelScannerModel As Label
    Friend WithEvents TextBoxScannerName As TextBox
    Friend WithEvents ButtonSaveScanner As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DataGridViewConnectedScanners As DataGridView
    Friend WithEvents ButtonRefresh As Button
    Public WithEvents ListBoxMesseges As ListBox
    Friend WithEvents LabelSerialNumber As Label
    Friend WithEvents TextBoxSerialNumber As TextBox
    Friend WithEvents LabelID As Label
    Friend WithEvents TextBoxScannerID As TextBox
    Friend WithEvents GroupBoxChoosedScanner As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents LabelAcceptSequence As Label
    Friend WithEvents LabelRejectSequencev As Label
    Friend WithEvents TextBoxAcceptSequence As TextBox
    Friend WithEvents TextBoxRejectSequence As TextBox
    Friend WithEvents CheckBoxPromptOnError As CheckBox
    Friend WithEvents TextBoxTestValue As TextBox
    Friend WithEvents ButtonTestAction As Button
    Friend WithEvents ButtonDefaultRejectSequence As Button
    Friend WithEvents ButtonDefaultAcceptSequence As Button
    Friend WithEvents CheckBoxHostAcknowledgement As CheckBox
    Friend WithEvents ButtonRunAcceptSequence As Button
    Friend WithEvents ButtonRunRejectSequence As Button
    Friend WithEvents GroupBoxTesting As GroupBox
    Friend WithEvents CheckBoxAllScanners As CheckBox
    Friend WithEvents LinkLabelTestActionHelp As LinkLabel
End Class
