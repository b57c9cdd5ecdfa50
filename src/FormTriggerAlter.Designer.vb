<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTriggerAlter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTriggerAlter))
        Me.LabelTriggerName = New System.Windows.Forms.Label()
        Me.LabelComment = New System.Windows.Forms.Label()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.LabelDynPro = New System.Windows.Forms.Label()
        Me.LabelProgram = New System.Windows.Forms.Label()
        Me.ButtonMessage = New System.Windows.Forms.Button()
        Me.ButtonRemovePowerShellScript = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBoxTransactionType = New System.Windows.Forms.ComboBox()
        Me.ButtonEditParameter = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ButtonAddParameter = New System.Windows.Forms.Button()
        Me.ButtonRemoveParameter = New System.Windows.Forms.Button()
        Me.ButtonAddPowerShellScript = New System.Windows.Forms.Button()
        Me.ButtonEditPowerShellScript = New System.Windows.Forms.Button()
        Me.ButtonAddNewParameter = New System.Windows.Forms.Button()
        Me.RichTextBoxTriggerName = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxComment = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxDynPro = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxProgram = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxPowerShell = New System.Windows.Forms.RichTextBox()
        Me.ButtonCreateNewPowerShellScript = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelTriggerName
        '
        Me.LabelTriggerName.AutoSize = True
        Me.LabelTriggerName.Location = New System.Drawing.Point(16, 21)
        Me.LabelTriggerName.Name = "LabelTriggerName"
        Me.LabelTriggerName.Size = New System.Drawing.Size(74, 13)
        Me.LabelTriggerName.TabIndex = 0
        Me.LabelTriggerName.Text = "Trigger Name:"
        '
        'LabelComment
        '
        Me.LabelComment.AutoSize = True
        Me.LabelComment.Location = New System.Drawing.Point(36, 95)
        Me.LabelComment.Name = "LabelComment"
        Me.LabelComment.Size = New System.Drawing.Size(54, 13)
        Me.LabelComment.TabIndex = 1
        Me.LabelComment.Text = "Comment:"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(19, 361)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 4
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(600, 361)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 5
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'LabelDynPro
        '
        Me.LabelDynPro.AutoSize = True
        Me.LabelDynPro.Location = New System.Drawing.Point(336, 21)
        Me.LabelDynPro.Name = "LabelDynPro"
        Me.LabelDynPro.Size = New System.Drawing.Size(45, 13)
        Me.LabelDynPro.TabIndex = 7
        Me.LabelDynPro.Text = "DynPro:"
        '
        'LabelProgram
        '
        Me.LabelProgram.AutoSize = True
        Me.LabelProgram.Location = New System.Drawing.Point(332, 56)
        Me.LabelProgram.Name = "LabelProgram"
        Me.LabelProgram.Size = New System.Drawing.Size(49, 13)
        Me.LabelProgram.TabIndex = 8
        Me.LabelProgram.Text = "Program:"
        '
        'ButtonMessage
        '
        Me.ButtonMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMessage.Location = New System.Drawing.Point(600, 17)
        Me.ButtonMessage.Name = "ButtonMessage"
        Me.ButtonMessage.Size = New System.Drawing.Size(75, 56)
        Me.ButtonMessage.TabIndex = 12
        Me.ButtonMessage.Text = "SAP Info"
        Me.ButtonMessage.UseVisualStyleBackColor = True
        '
        'ButtonRemovePowerShellScript
        '
        Me.ButtonRemovePowerShellScript.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRemovePowerShellScript.Location = New System.Drawing.Point(600, 127)
        Me.ButtonRemovePowerShellScript.Name = "ButtonRemovePowerShellScript"
        Me.ButtonRemovePowerShellScript.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRemovePowerShellScript.TabIndex = 15
        Me.ButtonRemovePowerShellScript.Text = "Remove"
        Me.ButtonRemovePowerShellScript.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(275, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Trigger Type:"
        '
        'ComboBoxTransactionType
        '
        Me.ComboBoxTransactionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTransactionType.FormattingEnabled = True
        Me.ComboBoxTransactionType.Location = New System.Drawing.Point(95, 53)
        Me.ComboBoxTransactionType.Name = "ComboBoxTransactionType"
        Me.ComboBoxTransactionType.Size = New System.Drawing.Size(200, 21)
        Me.ComboBoxTransactionType.TabIndex = 18
        '
        'ButtonEditParameter
        '
        Me.ButtonEditParameter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditParameter.Location = New System.Drawing.Point(335, 361)
        Me.ButtonEditParameter.Name = "ButtonEditParameter"
        Me.ButtonEditParameter.Size = New System.Drawing.Size(102, 23)
        Me.ButtonEditParameter.TabIndex = 19
        Me.ButtonEditParameter.Text = "Edit Parameter"
        Me.ButtonEditParameter.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(19, 167)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(656, 178)
        Me.DataGridView1.TabIndex = 20
        '
        'ButtonAddParameter
        '
        Me.ButtonAddParameter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddParameter.Location = New System.Drawing.Point(100, 361)
        Me.ButtonAddParameter.Name = "ButtonAddParameter"
        Me.ButtonAddParameter.Size = New System.Drawing.Size(98, 23)
        Me.ButtonAddParameter.TabIndex = 21
        Me.ButtonAddParameter.Text = "Add Parameter"
        Me.ButtonAddParameter.UseVisualStyleBackColor = True
        '
        'ButtonRemoveParameter
        '
        Me.ButtonRemoveParameter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonRemoveParameter.Location = New System.Drawing.Point(443, 361)
        Me.ButtonRemoveParameter.Name = "ButtonRemoveParameter"
        Me.ButtonRemoveParameter.Size = New System.Drawing.Size(113, 23)
        Me.ButtonRemoveParameter.TabIndex = 22
        Me.ButtonRemoveParameter.Text = "Remove Parameter"
        Me.ButtonRemoveParameter.UseVisualStyleBackColor = True
        '
        'ButtonAddPowerShellScript
        '
        Me.ButtonAddPowerShellScript.Location = New System.Drawing.Point(19, 127)
        Me.ButtonAddPowerShellScript.Name = "ButtonAddPowerShellScript"
        Me.ButtonAddPowerShellScript.Size = New System.Drawing.Size(151, 23)
        Me.ButtonAddPowerShellScript.TabIndex = 23
        Me.ButtonAddPowerShellScript.Text = "Add PowerShell Script:"
        Me.ButtonAddPowerShellScript.UseVisualStyleBackColor = True
        '
        'ButtonEditPowerShellScript
        '
        Me.ButtonEditPowerShellScript.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditPowerShellScript.Location = New System.Drawing.Point(510, 127)
        Me.ButtonEditPowerShellScript.Name = "ButtonEditPowerShellScript"
        Me.ButtonEditPowerShellScript.Size = New System.Drawing.Size(75, 23)
        Me.ButtonEditPowerShellScript.TabIndex = 24
        Me.ButtonEditPowerShellScript.Text = "Edit"
        Me.ButtonEditPowerShellScript.UseVisualStyleBackColor = True
        '
        'ButtonAddNewParameter
        '
        Me.ButtonAddNewParameter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddNewParameter.Location = New System.Drawing.Point(204, 361)
        Me.ButtonAddNewParameter.Name = "ButtonAddNewParameter"
        Me.ButtonAddNewParameter.Size = New System.Drawing.Size(125, 23)
        Me.ButtonAddNewParameter.TabIndex = 25
        Me.ButtonAddNewParameter.Text = "Add new Parameter"
        Me.ButtonAddNewParameter.UseVisualStyleBackColor = True
        '
        'RichTextBoxTriggerName
        '
        Me.RichTextBoxTriggerName.Location = New System.Drawing.Point(95, 17)
        Me.RichTextBoxTriggerName.Multiline = False
        Me.RichTextBoxTriggerName.Name = "RichTextBoxTriggerName"
        Me.RichTextBoxTriggerName.Size = New System.Drawing.Size(200, 21)
        Me.RichTextBoxTriggerName.TabIndex = 26
        Me.RichTextBoxTriggerName.Text = ""
        '
        'RichTextBoxComment
        '
        Me.RichTextBoxComment.Location = New System.Drawing.Point(95, 92)
        Me.RichTextBoxComment.Multiline = False
        Me.RichTextBoxComment.Name = "RichTextBoxComment"
        Me.RichTextBoxComment.ReadOnly = True
        Me.RichTextBoxComment.Size = New System.Drawing.Size(200, 21)
        Me.RichTextBoxComment.TabIndex = 27
        Me.RichTextBoxComment.Text = ""
        '
        'RichTextBoxDynPro
        '
        Me.RichTextBoxDynPro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxDynPro.Location = New System.Drawing.Point(387, 18)
        Me.RichTextBoxDynPro.Multiline = False
        Me.RichTextBoxDynPro.Name = "RichTextBoxDynPro"
        Me.RichTextBoxDynPro.Size = New System.Drawing.Size(200, 21)
        Me.RichTextBoxDynPro.TabIndex = 28
        Me.RichTextBoxDynPro.Text = ""
        '
        'RichTextBoxProgram
        '
        Me.RichTextBoxProgram.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxProgram.Location = New System.Drawing.Point(387, 53)
        Me.RichTextBoxProgram.Multiline = False
        Me.RichTextBoxProgram.Name = "RichTextBoxProgram"
        Me.RichTextBoxProgram.Size = New System.Drawing.Size(200, 21)
        Me.RichTextBoxProgram.TabIndex = 29
        Me.RichTextBoxProgram.Text = ""
        '
        'RichTextBoxPowerShell
        '
        Me.RichTextBoxPowerShell.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxPowerShell.Location = New System.Drawing.Point(185, 129)
        Me.RichTextBoxPowerShell.Multiline = False
        Me.RichTextBoxPowerShell.Name = "RichTextBoxPowerShell"
        Me.RichTextBoxPowerShell.ReadOnly = True
        Me.RichTextBoxPowerShell.Size = New System.Drawing.Size(205, 21)
        Me.RichTextBoxPowerShell.TabIndex = 30
        Me.RichTextBoxPowerShell.Text = ""
        '
        'ButtonCreateNewPowerShellScript
        '
        Me.ButtonCreateNewPowerShellScript.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCreateNewPowerShellScript.Location = New System.Drawing.Point(407, 127)
        Me.ButtonCreateNewPowerShellScript.Name = "ButtonCreateNewPowerShellScript"
        Me.ButtonCreateNewPowerShellScript.Size = New System.Drawing.Size(88, 23)
        Me.ButtonCreateNewPowerShellScript.TabIndex = 31
        Me.ButtonCreateNewPowerShellScript.Text = "Create and Set"
        Me.ButtonCreateNewPowerShellScript.UseVisualStyleBackColor = True
        '
        'FormTriggerAlter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 396)
        Me.Controls.Add(Me.ButtonCreateNewPowerShellScript)
        Me.Controls.Add(Me.RichTextBoxPowerShell)
        Me.Controls.Add(Me.RichTextBoxProgram)
        Me.Controls.Add(Me.RichTextBoxDynPro)
        Me.Controls.Add(Me.RichTextBoxComment)
        Me.Controls.Add(Me.RichTextBoxTriggerName)
        Me.Controls.Add(Me.ButtonAddNewParameter)
        Me.Controls.Add(Me.ButtonEditPowerShellScript)
        Me.Controls.Add(Me.ButtonAddPowerShellScript)
        Me.Controls.Add(Me.ButtonRemoveParameter)
        Me.Controls.Add(Me.ButtonAddParameter)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ButtonEditParameter)
        Me.Controls.Add(Me.ComboBoxTransactionType)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ButtonRemovePowerShellScript)
        Me.Controls.Add(Me.ButtonMessage)
        Me.Controls.Add(Me.LabelProgram)
        Me.Controls.Add(Me.LabelDynPro)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.LabelComment)
        Me.Controls.Add(Me.LabelTriggerName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormTriggerAlter"
        Me.Text = "Edit Trigger"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelTriggerName As Label
    Friend WithEvents LabelComment As Label
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonSave As Button
    Friend WithEvents LabelDynPro As Label
    Friend WithEvents LabelProgram As Label
    Friend WithEvents ButtonMessage As Button
    Friend WithEvents ButtonRemovePowerShellScript As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboBoxTransactionType As ComboBox
    Friend WithEvents ButtonEditParameter As Button
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents ButtonAddParameter As Button
    Friend WithEvents ButtonRemoveParameter As Button
    Friend WithEvents ButtonAddPowerShellScript As Button
    Friend WithEvents ButtonEditPowerShellScript As Button
    Friend WithEvents ButtonAddNewParameter As Button
    Friend WithEvents RichTextBoxTriggerName As RichTextBox
    Friend WithEvents RichTextBoxComment As RichTextBox
    Friend WithEvents RichTextBoxDynPro As RichTextBox
    Friend WithEvents RichTextBoxProgram As RichTextBox
    Friend WithEvents RichTextBoxPowerShell As RichTextBox
    Friend WithEvents ButtonCreateNewPowerShellScript As Button
End Class
