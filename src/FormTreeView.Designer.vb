<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTreeView
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTreeView))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonStartCapture = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonGuidedConfiguration = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDeveloper = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAbout = New System.Windows.Forms.ToolStripButton()
        Me.TreeViewConfiguration = New System.Windows.Forms.TreeView()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonStartCapture, Me.ToolStripButtonGuidedConfiguration, Me.ToolStripButtonDeveloper, Me.ToolStripButtonAbout})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(584, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'ToolStripButtonStartCapture
        '
        Me.ToolStripButtonStartCapture.Image = Global.ScanTX.My.Resources.Resources.play
        Me.ToolStripButtonStartCapture.Name = "ToolStripButtonStartCapture"
        Me.ToolStripButtonStartCapture.Text = "Start Capture"
        '
        'ToolStripButtonGuidedConfiguration
        '
        Me.ToolStripButtonGuidedConfiguration.Image = Global.ScanTX.My.Resources.Resources.settings
        Me.ToolStripButtonGuidedConfiguration.Name = "ToolStripButtonGuidedConfiguration"
        Me.ToolStripButtonGuidedConfiguration.Text = "Guided Configuration"
        '
        'ToolStripButtonDeveloper
        '
        Me.ToolStripButtonDeveloper.Name = "ToolStripButtonDeveloper"
        Me.ToolStripButtonDeveloper.Text = "Developer Window"
        '
        'ToolStripButtonAbout
        '
        Me.ToolStripButtonAbout.Image = Global.ScanTX.My.Resources.Resources.info
        Me.ToolStripButtonAbout.Name = "ToolStripButtonAbout"
        Me.ToolStripButtonAbout.Text = "About"
        '
        'TreeViewConfiguration
        '
        Me.TreeViewConfiguration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewConfiguration.Location = New System.Drawing.Point(0, 25)
        Me.TreeViewConfiguration.Name = "TreeViewConfiguration"
        Me.TreeViewConfiguration.Size = New System.Drawing.Size(584, 436)
        Me.TreeViewConfiguration.TabIndex = 1
        '
        'FormTreeView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 461)
        Me.Controls.Add(Me.TreeViewConfiguration)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormTreeView"
        Me.Text = "scanTX"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonStartCapture As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonGuidedConfiguration As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonDeveloper As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonAbout As System.Windows.Forms.ToolStripButton
    Friend WithEvents TreeViewConfiguration As System.Windows.Forms.TreeView
End Class
