<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormBatchInputAlter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormBatchInputAlter))
        Me.LabelBatchInputName = New System.Windows.Forms.Label()
        Me.LabelTransactionCode = New System.Windows.Forms.Label()
        Me.LabelSapConfig = New System.Windows.Forms.Label()
        Me.LabelComment = New System.Windows.Forms.Label()
        Me.RichTextBoxBatchInputName = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxTransactionCode = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxSapConfig = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxComment = New System.Windows.Forms.RichTextBox()
        Me.ButtonSelectSapConfig = New System.Windows.Forms.Button()
        Me.ButtonAlterSapConfig = New System.Windows.Forms.Button()
        Me.ButtonLoadRecording = New System.Windows.Forms.Button()
        Me.DataGridViewInstructions = New System.Windows.Forms.DataGridView()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        CType(Me.DataGridViewInstructions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelBatchInputName
        '
        Me.LabelBatchInputName.AutoSize = True
        Me.LabelBatchInputName.Location = New System.Drawing.Point(12, 15)
        Me.LabelBatchInputName.Name = "LabelBatchInputName"
        Me.LabelBatchInputName.Size = New System.Drawing.Size(38, 13)
        Me.LabelBatchInputName.TabIndex = 0
        Me.LabelBatchInputName.Text = "Name:"
        '
        'LabelTransactionCode
        '
        Me.LabelTransactionCode.AutoSize = True
        Me.LabelTransactionCode.Location = New System.Drawing.Point(12, 41)
        Me.LabelTransactionCode.Name = "LabelTransactionCode"
        Me.LabelTransactionCode.Size = New System.Drawing.Size(93, 13)
        Me.LabelTransactionCode.TabIndex = 2
        Me.LabelTransactionCode.Text = "Transaction Code:"
        '
        'LabelSapConfig
        '
        Me.LabelSapConfig.AutoSize = True
        Me.LabelSapConfig.Location = New System.Drawing.Point(12, 67)
        Me.LabelSapConfig.Name = "LabelSapConfig"
        Me.LabelSapConfig.Size = New System.Drawing.Size(65, 13)
        Me.LabelSapConfig.TabIndex = 4
        Me.LabelSapConfig.Text = "SAP Config:"
        '
        'LabelComment
        '
        Me.LabelComment.AutoSize = True
        Me.LabelComment.Location = New System.Drawing.Point(12, 93)
        Me.LabelComment.Name = "LabelComment"
        Me.LabelComment.Size = New System.Drawing.Size(54, 13)
        Me.LabelComment.TabIndex = 8
        Me.LabelComment.Text = "Comment:"
        '
        'RichTextBoxBatchInputName
        '
        Me.RichTextBoxBatchInputName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxBatchInputName.Location = New System.Drawing.Point(111, 12)
        Me.RichTextBoxBatchInputName.Multiline = False
        Me.RichTextBoxBatchInputName.Name = "RichTextBoxBatchInputName"
        Me.RichTextBoxBatchInputName.Size = New System.Drawing.Size(399, 20)
        Me.RichTextBoxBatchInputName.TabIndex = 1
        Me.RichTextBoxBatchInputName.Text = ""
        '
        'RichTextBoxTransactionCode
        '
        Me.RichTextBoxTransactionCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxTransactionCode.Location = New System.Drawing.Point(111, 38)
        Me.RichTextBoxTransactionCode.Multiline = False
        Me.RichTextBoxTransactionCode.Name = "RichTextBoxTransactionCode"
        Me.RichTextBoxTransactionCode.Size = New System.Drawing.Size(399, 20)
        Me.RichTextBoxTransactionCode.TabIndex = 3
        Me.RichTextBoxTransactionCode.Text = ""
        '
        'RichTextBoxSapConfig
        '
        Me.RichTextBoxSapConfig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxSapConfig.Location = New System.Drawing.Point(111, 64)
        Me.RichTextBoxSapConfig.Multiline = False
        Me.RichTextBoxSapConfig.Name = "RichTextBoxSapConfig"
        Me.RichTextBoxSapConfig.ReadOnly = True
        Me.RichTextBoxSapConfig.Size = New System.Drawing.Size(399, 20)
        Me.RichTextBoxSapConfig.TabIndex = 5
        Me.RichTextBoxSapConfig.Text = ""
        '
        'RichTextBoxComment
        '
        Me.RichTextBoxComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxComment.Location = New System.Drawing.Point(111, 90)
        Me.RichTextBoxComment.Multiline = False
        Me.RichTextBoxComment.Name = "RichTextBoxComment"
        Me.RichTextBoxComment.Size = New System.Drawing.Size(399, 20)
        Me.RichTextBoxComment.TabIndex = 9
        Me.RichTextBoxComment.Text = ""
        '
        'ButtonSelectSapConfig
        '
        Me.ButtonSelectSapConfig.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelectSapConfig.Location = New System.Drawing.Point(516, 62)
        Me.ButtonSelectSapConfig.Name = "ButtonSelectSapConfig"
        Me.ButtonSelectSapConfig.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSelectSapConfig.TabIndex = 6
        Me.ButtonSelectSapConfig.Text = "Select"
        Me.ButtonSelectSapConfig.UseVisualStyleBackColor = True
        '
        'ButtonAlterSapConfig
        '
        Me.ButtonAlterSapConfig.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAlterSapConfig.Location = New System.Drawing.Point(597, 62)
        Me.ButtonAlterSapConfig.Name = "ButtonAlterSapConfig"
        Me.ButtonAlterSapConfig.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAlterSapConfig.TabIndex = 7
        Me.ButtonAlterSapConfig.Text = "Edit"
        Me.ButtonAlterSapConfig.UseVisualStyleBackColor = True
        '
        'ButtonLoadRecording
        '
        Me.ButtonLoadRecording.Location = New System.Drawing.Point(12, 116)
        Me.ButtonLoadRecording.Name = "ButtonLoadRecording"
        Me.ButtonLoadRecording.Size = New System.Drawing.Size(120, 23)
        Me.ButtonLoadRecording.TabIndex = 10
        Me.ButtonLoadRecording.Text = "Load Recording"
        Me.ButtonLoadRecording.UseVisualStyleBackColor = True
        '
        'DataGridViewInstructions
        '
        Me.DataGridViewInstructions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewInstructions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewInstructions.Location = New System.Drawing.Point(12, 145)
        Me.DataGridViewInstructions.Name = "DataGridViewInstructions"
        Me.DataGridViewInstructions.Size = New System.Drawing.Size(660, 244)
        Me.DataGridViewInstructions.TabIndex = 11
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(597, 395)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 12
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(12, 395)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 13
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'FormBatchInputAlter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 430)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.DataGridViewInstructions)
        Me.Controls.Add(Me.ButtonLoadRecording)
        Me.Controls.Add(Me.ButtonAlterSapConfig)
        Me.Controls.Add(Me.ButtonSelectSapConfig)
        Me.Controls.Add(Me.RichTextBoxComment)
        Me.Controls.Add(Me.RichTextBoxSapConfig)
        Me.Controls.Add(Me.RichTextBoxTransactionCode)
        Me.Controls.Add(Me.RichTextBoxBatchInputName)
        Me.Controls.Add(Me.LabelComment)
        Me.Controls.Add(Me.LabelSapConfig)
        Me.Controls.Add(Me.LabelTransactionCode)
        Me.Controls.Add(Me.LabelBatchInputName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormBatchInputAlter"
        Me.Text = "scanTX   Batch Input"
        CType(Me.DataGridViewInstructions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelBatchInputName As Label
    Friend WithEvents LabelTransactionCode As Label
    Friend WithEvents LabelSapConfig As Label
    Friend WithEvents LabelComment As Label
    Friend WithEvents RichTextBoxBatchInputName As RichTextBox
    Friend WithEvents RichTextBoxTransactionCode As RichTextBox
    Friend WithEvents RichTextBoxSapConfig As RichTextBox
    Friend WithEvents RichTextBoxComment As RichTextBox
    Friend WithEvents ButtonSelectSapConfig As Button
    Friend WithEvents ButtonAlterSapConfig As Button
    Friend WithEvents ButtonLoadRecording As Button
    Friend WithEvents DataGridViewInstructions As DataGridView
    Friend WithEvents ButtonSave As Button
    Friend WithEvents ButtonCancel As Button
End Class
