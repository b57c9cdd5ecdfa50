<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBarcodeAlter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormBarcodeAlter))
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.LabelBarcodeName = New System.Windows.Forms.Label()
        Me.LabelBarcodeValue = New System.Windows.Forms.Label()
        Me.LabelBarcodeComment = New System.Windows.Forms.Label()
        Me.LabelBarcodeType = New System.Windows.Forms.Label()
        Me.ComboBoxBarcodeType = New System.Windows.Forms.ComboBox()
        Me.ButtonEditPowerShellScript = New System.Windows.Forms.Button()
        Me.ButtonDeletePowerShellScript = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ButtonAddParameter = New System.Windows.Forms.Button()
        Me.ButtonEditParameter = New System.Windows.Forms.Button()
        Me.ButtonRemoveParameter = New System.Windows.Forms.Button()
        Me.ButtonAddPowerShellScript = New System.Windows.Forms.Button()
        Me.ButtonAddNewParameter = New System.Windows.Forms.Button()
        Me.RichTextBoxBarcodeName = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxBarcodeValue = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxBarcodeComment = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxPowerShellScript = New System.Windows.Forms.RichTextBox()
        Me.ButtonCreateAndSet = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(12, 361)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 0
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(602, 361)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 1
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'LabelBarcodeName
        '
        Me.LabelBarcodeName.AutoSize = True
        Me.LabelBarcodeName.Location = New System.Drawing.Point(16, 21)
        Me.LabelBarcodeName.Name = "LabelBarcodeName"
        Me.LabelBarcodeName.Size = New System.Drawing.Size(81, 13)
        Me.LabelBarcodeName.TabIndex = 2
        Me.LabelBarcodeName.Text = "Barcode Name:"
        '
        'LabelBarcodeValue
        '
        Me.LabelBarcodeValue.AutoSize = True
        Me.LabelBarcodeValue.Location = New System.Drawing.Point(17, 58)
        Me.LabelBarcodeValue.Name = "LabelBarcodeValue"
        Me.LabelBarcodeValue.Size = New System.Drawing.Size(80, 13)
        Me.LabelBarcodeValue.TabIndex = 3
        Me.LabelBarcodeValue.Text = "Barcode Value:"
        '
        'LabelBarcodeComment
        '
        Me.LabelBarcodeComment.AutoSize = True
        Me.LabelBarcodeComment.Location = New System.Drawing.Point(387, 21)
        Me.LabelBarcodeComment.Name = "LabelBarcodeComment"
        Me.LabelBarcodeComment.Size = New System.Drawing.Size(54, 13)
        Me.LabelBarcodeComment.TabIndex = 4
        Me.LabelBarcodeComment.Text = "Comment:"
        '
        'LabelBarcodeType
        '
        Me.LabelBarcodeType.AutoSize = True
        Me.LabelBarcodeType.Location = New System.Drawing.Point(364, 58)
        Me.LabelBarcodeType.Name = "LabelBarcodeType"
        Me.LabelBarcodeType.Size = New System.Drawing.Size(77, 13)
        Me.LabelBarcodeType.TabIndex = 8
        Me.LabelBarcodeType.Text = "Barcode Type:"
        '
        'ComboBoxBarcodeType
        '
        Me.ComboBoxBarcodeType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxBarcodeType.Enabled = False
        Me.ComboBoxBarcodeType.FormattingEnabled = True
        Me.ComboBoxBarcodeType.Location = New System.Drawing.Point(448, 55)
        Me.ComboBoxBarcodeType.Name = "ComboBoxBarcodeType"
        Me.ComboBoxBarcodeType.Size = New System.Drawing.Size(229, 21)
        Me.ComboBoxBarcodeType.TabIndex = 9
        '
        'ButtonEditPowerShellScript
        '
        Me.ButtonEditPowerShellScript.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditPowerShellScript.Location = New System.Drawing.Point(512, 97)
        Me.ButtonEditPowerShellScript.Name = "ButtonEditPowerShellScript"
        Me.ButtonEditPowerShellScript.Size = New System.Drawing.Size(75, 23)
        Me.ButtonEditPowerShellScript.TabIndex = 12
        Me.ButtonEditPowerShellScript.Text = "Edit"
        Me.ButtonEditPowerShellScript.UseVisualStyleBackColor = True
        '
        'ButtonDeletePowerShellScript
        '
        Me.ButtonDeletePowerShellScript.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDeletePowerShellScript.Location = New System.Drawing.Point(602, 97)
        Me.ButtonDeletePowerShellScript.Name = "ButtonDeletePowerShellScript"
        Me.ButtonDeletePowerShellScript.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDeletePowerShellScript.TabIndex = 13
        Me.ButtonDeletePowerShellScript.Text = "Remove"
        Me.ButtonDeletePowerShellScript.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(12, 137)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(665, 208)
        Me.DataGridView1.TabIndex = 14
        '
        'ButtonAddParameter
        '
        Me.ButtonAddParameter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddParameter.Location = New System.Drawing.Point(93, 361)
        Me.ButtonAddParameter.Name = "ButtonAddParameter"
        Me.ButtonAddParameter.Size = New System.Drawing.Size(98, 23)
        Me.ButtonAddParameter.TabIndex = 15
        Me.ButtonAddParameter.Text = "Add Parameter"
        Me.ButtonAddParameter.UseVisualStyleBackColor = True
        '
        'ButtonEditParameter
        '
        Me.ButtonEditParameter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditParameter.Location = New System.Drawing.Point(339, 361)
        Me.ButtonEditParameter.Name = "ButtonEditParameter"
        Me.ButtonEditParameter.Size = New System.Drawing.Size(92, 23)
        Me.ButtonEditParameter.TabIndex = 16
        Me.ButtonEditParameter.Text = "Edit Parameter"
        Me.ButtonEditParameter.UseVisualStyleBackColor = True
        '
        'ButtonRemoveParameter
        '
        Me.ButtonRemoveParameter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonRemoveParameter.Location = New System.Drawing.Point(437, 361)
        Me.ButtonRemoveParameter.Name = "ButtonRemoveParameter"
        Me.ButtonRemoveParameter.Size = New System.Drawing.Size(111, 23)
        Me.ButtonRemoveParameter.TabIndex = 17
        Me.ButtonRemoveParameter.Text = "Remove Parameter"
        Me.ButtonRemoveParameter.UseVisualStyleBackColor = True
        '
        'ButtonAddPowerShellScript
        '
        Me.ButtonAddPowerShellScript.Location = New System.Drawing.Point(12, 97)
        Me.ButtonAddPowerShellScript.Name = "ButtonAddPowerShellScript"
        Me.ButtonAddPowerShellScript.Size = New System.Drawing.Size(145, 23)
        Me.ButtonAddPowerShellScript.TabIndex = 18
        Me.ButtonAddPowerShellScript.Text = "Add PowerShell Script:"
        Me.ButtonAddPowerShellScript.UseVisualStyleBackColor = True
        '
        'ButtonAddNewParameter
        '
        Me.ButtonAddNewParameter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddNewParameter.Location = New System.Drawing.Point(197, 361)
        Me.ButtonAddNewParameter.Name = "ButtonAddNewParameter"
        Me.ButtonAddNewParameter.Size = New System.Drawing.Size(136, 23)
        Me.ButtonAddNewParameter.TabIndex = 19
        Me.ButtonAddNewParameter.Text = "Add new Parameter"
        Me.ButtonAddNewParameter.UseVisualStyleBackColor = True
        '
        'RichTextBoxBarcodeName
        '
        Me.RichTextBoxBarcodeName.Location = New System.Drawing.Point(103, 18)
        Me.RichTextBoxBarcodeName.Multiline = False
        Me.RichTextBoxBarcodeName.Name = "RichTextBoxBarcodeName"
        Me.RichTextBoxBarcodeName.Size = New System.Drawing.Size(230, 20)
        Me.RichTextBoxBarcodeName.TabIndex = 20
        Me.RichTextBoxBarcodeName.Text = ""
        '
        'RichTextBoxBarcodeValue
        '
        Me.RichTextBoxBarcodeValue.Location = New System.Drawing.Point(103, 55)
        Me.RichTextBoxBarcodeValue.Multiline = False
        Me.RichTextBoxBarcodeValue.Name = "RichTextBoxBarcodeValue"
        Me.RichTextBoxBarcodeValue.Size = New System.Drawing.Size(230, 20)
        Me.RichTextBoxBarcodeValue.TabIndex = 21
        Me.RichTextBoxBarcodeValue.Text = ""
        '
        'RichTextBoxBarcodeComment
        '
        Me.RichTextBoxBarcodeComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxBarcodeComment.Location = New System.Drawing.Point(448, 18)
        Me.RichTextBoxBarcodeComment.Multiline = False
        Me.RichTextBoxBarcodeComment.Name = "RichTextBoxBarcodeComment"
        Me.RichTextBoxBarcodeComment.Size = New System.Drawing.Size(229, 20)
        Me.RichTextBoxBarcodeComment.TabIndex = 22
        Me.RichTextBoxBarcodeComment.Text = ""
        '
        'RichTextBoxPowerShellScript
        '
        Me.RichTextBoxPowerShellScript.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxPowerShellScript.Location = New System.Drawing.Point(172, 99)
        Me.RichTextBoxPowerShellScript.Multiline = False
        Me.RichTextBoxPowerShellScript.Name = "RichTextBoxPowerShellScript"
        Me.RichTextBoxPowerShellScript.Size = New System.Drawing.Size(215, 20)
        Me.RichTextBoxPowerShellScript.TabIndex = 24
        Me.RichTextBoxPowerShellScript.Text = ""
        '
        'ButtonCreateAndSet
        '
        Me.ButtonCreateAndSet.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCreateAndSet.Location = New System.Drawing.Point(402, 97)
        Me.ButtonCreateAndSet.Name = "ButtonCreateAndSet"
        Me.ButtonCreateAndSet.Size = New System.Drawing.Size(94, 23)
        Me.ButtonCreateAndSet.TabIndex = 25
        Me.ButtonCreateAndSet.Text = "Create and Set"
        Me.ButtonCreateAndSet.UseVisualStyleBackColor = True
        '
        'FormBarcodeAlter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 396)
        Me.Controls.Add(Me.ButtonCreateAndSet)
        Me.Controls.Add(Me.RichTextBoxPowerShellScript)
        Me.Controls.Add(Me.RichTextBoxBarcodeComment)
        Me.Controls.Add(Me.RichTextBoxBarcodeValue)
        Me.Controls.Add(Me.RichTextBoxBarcodeName)
        Me.Controls.Add(Me.ButtonAddNewParameter)
        Me.Controls.Add(Me.ButtonAddPowerShellScript)
        Me.Controls.Add(Me.ButtonRemoveParameter)
        Me.Controls.Add(Me.ButtonEditParameter)
        Me.Controls.Add(Me.ButtonAddParameter)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ButtonDeletePowerShellScript)
        Me.Controls.Add(Me.ButtonEditPowerShellScript)
        Me.Controls.Add(Me.ComboBoxBarcodeType)
        Me.Controls.Add(Me.LabelBarcodeType)
        Me.Controls.Add(Me.LabelBarcodeComment)
        Me.Controls.Add(Me.LabelBarcodeValue)
        Me.Controls.Add(Me.LabelBarcodeName)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormBarcodeAlter"
        Me.Text = "Edit Command Barcode"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonSave As Button
    Friend WithEvents LabelBarcodeName As Label
    Friend WithEvents LabelBarcodeValue As Label
    Friend WithEvents LabelBarcodeComment As Label
    Friend WithEvents LabelBarcodeType As Label
    Friend WithEvents ComboBoxBarcodeType As ComboBox
    Friend WithEvents ButtonEditPowerShellScript As Button
    Friend WithEvents ButtonDeletePowerShellScript As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents ButtonAddParameter As Button
    Friend WithEvents ButtonEditParameter As Button
    Friend WithEvents ButtonRemoveParameter As Button
    Friend WithEvents ButtonAddPowerShellScript As Button
    Friend WithEvents ButtonAddNewParameter As Button
    Friend WithEvents RichTextBoxBarcodeName As RichTextBox
    Friend WithEvents RichTextBoxBarcodeValue As RichTextBox
    Friend WithEvents RichTextBoxBarcodeComment As RichTextBox
    Friend WithEvents RichTextBoxPowerShellScript As RichTextBox
    Friend WithEvents ButtonCreateAndSet As Button
End Class
