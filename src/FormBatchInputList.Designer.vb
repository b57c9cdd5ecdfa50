<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormBatchInputList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormBatchInputList))
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.ButtonNewBatchInput = New System.Windows.Forms.Button()
        Me.ButtonDeleteSelectedBatchInput = New System.Windows.Forms.Button()
        Me.ButtonEditBatchInput = New System.Windows.Forms.Button()
        Me.DataGridViewBatchInputOverview = New System.Windows.Forms.DataGridView()
        CType(Me.DataGridViewBatchInputOverview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.Location = New System.Drawing.Point(602, 361)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 11
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'ButtonNewBatchInput
        '
        Me.ButtonNewBatchInput.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonNewBatchInput.Location = New System.Drawing.Point(12, 361)
        Me.ButtonNewBatchInput.Name = "ButtonNewBatchInput"
        Me.ButtonNewBatchInput.Size = New System.Drawing.Size(99, 23)
        Me.ButtonNewBatchInput.TabIndex = 10
        Me.ButtonNewBatchInput.Text = "New BatchInput"
        Me.ButtonNewBatchInput.UseVisualStyleBackColor = True
        '
        'ButtonDeleteSelectedBatchInput
        '
        Me.ButtonDeleteSelectedBatchInput.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonDeleteSelectedBatchInput.Location = New System.Drawing.Point(217, 361)
        Me.ButtonDeleteSelectedBatchInput.Name = "ButtonDeleteSelectedBatchInput"
        Me.ButtonDeleteSelectedBatchInput.Size = New System.Drawing.Size(148, 23)
        Me.ButtonDeleteSelectedBatchInput.TabIndex = 8
        Me.ButtonDeleteSelectedBatchInput.Text = "Delete selected BatchInput"
        Me.ButtonDeleteSelectedBatchInput.UseVisualStyleBackColor = True
        '
        'ButtonEditBatchInput
        '
        Me.ButtonEditBatchInput.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditBatchInput.Location = New System.Drawing.Point(117, 361)
        Me.ButtonEditBatchInput.Name = "ButtonEditBatchInput"
        Me.ButtonEditBatchInput.Size = New System.Drawing.Size(94, 23)
        Me.ButtonEditBatchInput.TabIndex = 7
        Me.ButtonEditBatchInput.Text = "Edit BatchInput"
        Me.ButtonEditBatchInput.UseVisualStyleBackColor = True
        '
        'DataGridViewBatchInputOverview
        '
        Me.DataGridViewBatchInputOverview.AllowUserToAddRows = False
        Me.DataGridViewBatchInputOverview.AllowUserToDeleteRows = False
        Me.DataGridViewBatchInputOverview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewBatchInputOverview.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewBatchInputOverview.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBatchInputOverview.Location = New System.Drawing.Point(12, 12)
        Me.DataGridViewBatchInputOverview.MultiSelect = False
        Me.DataGridViewBatchInputOverview.Name = "DataGridViewBatchInputOverview"
        Me.DataGridViewBatchInputOverview.ReadOnly = True
        Me.DataGridViewBatchInputOverview.Size = New System.Drawing.Size(665, 343)
        Me.DataGridViewBatchInputOverview.TabIndex = 6
        '
        'FormBatchInputList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 396)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonNewBatchInput)
        Me.Controls.Add(Me.ButtonDeleteSelectedBatchInput)
        Me.Controls.Add(Me.ButtonEditBatchInput)
        Me.Controls.Add(Me.DataGridViewBatchInputOverview)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormBatchInputList"
        Me.Text = "BatchInput List"
        CType(Me.DataGridViewBatchInputOverview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonClose As Button
    Friend WithEvents ButtonNewBatchInput As Button
    Friend WithEvents ButtonDeleteSelectedBatchInput As Button
    Friend WithEvents ButtonEditBatchInput As Button
    Friend WithEvents DataGridViewBatchInputOverview As DataGridView
End Class
