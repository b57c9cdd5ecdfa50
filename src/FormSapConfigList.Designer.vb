<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSapConfigList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSapConfigList))
        Me.DataGridViewActivityOverview = New System.Windows.Forms.DataGridView()
        Me.ButtonEditSapConfig = New System.Windows.Forms.Button()
        Me.ButtonDeleteSelectedSapConfig = New System.Windows.Forms.Button()
        Me.ButtonNewSapConfig = New System.Windows.Forms.Button()
        Me.ButtonClose = New System.Windows.Forms.Button()
        CType(Me.DataGridViewActivityOverview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewActivityOverview
        '
        Me.DataGridViewActivityOverview.AllowUserToAddRows = False
        Me.DataGridViewActivityOverview.AllowUserToDeleteRows = False
        Me.DataGridViewActivityOverview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewActivityOverview.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewActivityOverview.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewActivityOverview.Location = New System.Drawing.Point(12, 12)
        Me.DataGridViewActivityOverview.MultiSelect = False
        Me.DataGridViewActivityOverview.Name = "DataGridViewActivityOverview"
        Me.DataGridViewActivityOverview.ReadOnly = True
        Me.DataGridViewActivityOverview.Size = New System.Drawing.Size(665, 349)
        Me.DataGridViewActivityOverview.TabIndex = 0
        '
        'ButtonEditSapConfig
        '
        Me.ButtonEditSapConfig.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditSapConfig.Location = New System.Drawing.Point(109, 367)
        Me.ButtonEditSapConfig.Name = "ButtonEditSapConfig"
        Me.ButtonEditSapConfig.Size = New System.Drawing.Size(103, 23)
        Me.ButtonEditSapConfig.TabIndex = 1
        Me.ButtonEditSapConfig.Text = "Edit SapConfig"
        Me.ButtonEditSapConfig.UseVisualStyleBackColor = True
        '
        'ButtonDeleteSelectedSapConfig
        '
        Me.ButtonDeleteSelectedSapConfig.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonDeleteSelectedSapConfig.Location = New System.Drawing.Point(218, 367)
        Me.ButtonDeleteSelectedSapConfig.Name = "ButtonDeleteSelectedSapConfig"
        Me.ButtonDeleteSelectedSapConfig.Size = New System.Drawing.Size(167, 23)
        Me.ButtonDeleteSelectedSapConfig.TabIndex = 2
        Me.ButtonDeleteSelectedSapConfig.Text = "Delete selected SapConfig"
        Me.ButtonDeleteSelectedSapConfig.UseVisualStyleBackColor = True
        '
        'ButtonNewSapConfig
        '
        Me.ButtonNewSapConfig.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonNewSapConfig.Location = New System.Drawing.Point(12, 367)
        Me.ButtonNewSapConfig.Name = "ButtonNewSapConfig"
        Me.ButtonNewSapConfig.Size = New System.Drawing.Size(91, 23)
        Me.ButtonNewSapConfig.TabIndex = 4
        Me.ButtonNewSapConfig.Text = "New SapConfig"
        Me.ButtonNewSapConfig.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonClose.Location = New System.Drawing.Point(602, 367)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClose.TabIndex = 5
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'FormSapConfigList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 396)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.ButtonNewSapConfig)
        Me.Controls.Add(Me.ButtonDeleteSelectedSapConfig)
        Me.Controls.Add(Me.ButtonEditSapConfig)
        Me.Controls.Add(Me.DataGridViewActivityOverview)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormSapConfigList"
        Me.Text = "Sapconfig List"
        CType(Me.DataGridViewActivityOverview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridViewActivityOverview As DataGridView
    Friend WithEvents ButtonEditSapConfig As Button
    Friend WithEvents ButtonDeleteSelectedSapConfig As Button
    Friend WithEvents ButtonNewSapConfig As Button
    Friend WithEvents ButtonClose As Button
End Class
