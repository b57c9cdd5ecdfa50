<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormGuidedConfiguration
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormGuidedConfiguration))
        Me.ButtonDefineSAPConfig = New System.Windows.Forms.Button()
        Me.LabelDefineSAPConfig = New System.Windows.Forms.Label()
        Me.ButtonDefineInput = New System.Windows.Forms.Button()
        Me.LabelDefineBatchInput = New System.Windows.Forms.Label()
        Me.ButtonDefineRegEx = New System.Windows.Forms.Button()
        Me.LabelDefineRegEx = New System.Windows.Forms.Label()
        Me.PictureBoxDefineRegEx = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDefineSAPConfig = New System.Windows.Forms.PictureBox()
        Me.PictureBoxDefineBatchInput = New System.Windows.Forms.PictureBox()
        Me.ComboBoxReceivingVia = New System.Windows.Forms.ComboBox()
        Me.LabelReceivingVia = New System.Windows.Forms.Label()
        Me.ButtonFinish = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LinkLabel1BI = New System.Windows.Forms.LinkLabel()
        Me.ComboBoxMethod = New System.Windows.Forms.ComboBox()
        Me.LabelMethod = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LinkLabel2GuiScript = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3Methods = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4HowScan = New System.Windows.Forms.LinkLabel()
        CType(Me.PictureBoxDefineRegEx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDefineSAPConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxDefineBatchInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonDefineSAPConfig
        '
        Me.ButtonDefineSAPConfig.Enabled = False
        Me.ButtonDefineSAPConfig.Location = New System.Drawing.Point(32, 95)
        Me.ButtonDefineSAPConfig.Name = "ButtonDefineSAPConfig"
        Me.ButtonDefineSAPConfig.Size = New System.Drawing.Size(125, 23)
        Me.ButtonDefineSAPConfig.TabIndex = 4
        Me.ButtonDefineSAPConfig.Text = "Define SAP Config"
        Me.ButtonDefineSAPConfig.UseVisualStyleBackColor = True
        '
        'LabelDefineSAPConfig
        '
        Me.LabelDefineSAPConfig.AutoSize = True
        Me.LabelDefineSAPConfig.Location = New System.Drawing.Point(7, 100)
        Me.LabelDefineSAPConfig.Name = "LabelDefineSAPConfig"
        Me.LabelDefineSAPConfig.Size = New System.Drawing.Size(19, 13)
        Me.LabelDefineSAPConfig.TabIndex = 3
        Me.LabelDefineSAPConfig.Text = "2.)"
        '
        'ButtonDefineInput
        '
        Me.ButtonDefineInput.Enabled = False
        Me.ButtonDefineInput.Location = New System.Drawing.Point(32, 124)
        Me.ButtonDefineInput.Name = "ButtonDefineInput"
        Me.ButtonDefineInput.Size = New System.Drawing.Size(125, 23)
        Me.ButtonDefineInput.TabIndex = 7
        Me.ButtonDefineInput.Text = "Define Batch-Input"
        Me.ButtonDefineInput.UseVisualStyleBackColor = True
        '
        'LabelDefineBatchInput
        '
        Me.LabelDefineBatchInput.AutoSize = True
        Me.LabelDefineBatchInput.Location = New System.Drawing.Point(7, 129)
        Me.LabelDefineBatchInput.Name = "LabelDefineBatchInput"
        Me.LabelDefineBatchInput.Size = New System.Drawing.Size(19, 13)
        Me.LabelDefineBatchInput.TabIndex = 6
        Me.LabelDefineBatchInput.Text = "3.)"
        '
        'ButtonDefineRegEx
        '
        Me.ButtonDefineRegEx.Enabled = False
        Me.ButtonDefineRegEx.Location = New System.Drawing.Point(32, 189)
        Me.ButtonDefineRegEx.Name = "ButtonDefineRegEx"
        Me.ButtonDefineRegEx.Size = New System.Drawing.Size(125, 23)
        Me.ButtonDefineRegEx.TabIndex = 10
        Me.ButtonDefineRegEx.Text = "Scan Value Validation"
        Me.ButtonDefineRegEx.UseVisualStyleBackColor = True
        '
        'LabelDefineRegEx
        '
        Me.LabelDefineRegEx.AutoSize = True
        Me.LabelDefineRegEx.Location = New System.Drawing.Point(7, 194)
        Me.LabelDefineRegEx.Name = "LabelDefineRegEx"
        Me.LabelDefineRegEx.Size = New System.Drawing.Size(19, 13)
        Me.LabelDefineRegEx.TabIndex = 9
        Me.LabelDefineRegEx.Text = "4.)"
        '
        'PictureBoxDefineRegEx
        '
        Me.PictureBoxDefineRegEx.Image = My.Resources.Resources.box
        Me.PictureBoxDefineRegEx.Location = New System.Drawing.Point(163, 189)
        Me.PictureBoxDefineRegEx.Name = "PictureBoxDefineRegEx"
        Me.PictureBoxDefineRegEx.Size = New System.Drawing.Size(28, 23)
        Me.PictureBoxDefineRegEx.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxDefineRegEx.TabIndex = 8
        Me.PictureBoxDefineRegEx.TabStop = False
        '
        'PictureBoxDefineSAPConfig
        '
        Me.PictureBoxDefineSAPConfig.Image = My.Resources.Resources.box
        Me.PictureBoxDefineSAPConfig.Location = New System.Drawing.Point(163, 95)
        Me.PictureBoxDefineSAPConfig.Name = "PictureBoxDefineSAPConfig"
        Me.PictureBoxDefineSAPConfig.Size = New System.Drawing.Size(28, 23)
        Me.PictureBoxDefineSAPConfig.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxDefineSAPConfig.TabIndex = 11
        Me.PictureBoxDefineSAPConfig.TabStop = False
        '
        'PictureBoxDefineBatchInput
        '
        Me.PictureBoxDefineBatchInput.Image = My.Resources.Resources.box
        Me.PictureBoxDefineBatchInput.Location = New System.Drawing.Point(163, 124)
        Me.PictureBoxDefineBatchInput.Name = "PictureBoxDefineBatchInput"
        Me.PictureBoxDefineBatchInput.Size = New System.Drawing.Size(28, 23)
        Me.PictureBoxDefineBatchInput.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxDefineBatchInput.TabIndex = 12
        Me.PictureBoxDefineBatchInput.TabStop = False
        '
        'ComboBoxReceivingVia
        '
        Me.ComboBoxReceivingVia.BackColor = System.Drawing.Color.LightSalmon
        Me.ComboBoxReceivingVia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxReceivingVia.Enabled = False
        Me.ComboBoxReceivingVia.FormattingEnabled = True
        Me.ComboBoxReceivingVia.Location = New System.Drawing.Point(32, 254)
        Me.ComboBoxReceivingVia.Name = "ComboBoxReceivingVia"
        Me.ComboBoxReceivingVia.Size = New System.Drawing.Size(125, 21)
        Me.ComboBoxReceivingVia.TabIndex = 13
        '
        'LabelReceivingVia
        '
        Me.LabelReceivingVia.AutoSize = True
        Me.LabelReceivingVia.Location = New System.Drawing.Point(29, 237)
        Me.LabelReceivingVia.Name = "LabelReceivingVia"
        Me.LabelReceivingVia.Size = New System.Drawing.Size(75, 13)
        Me.LabelReceivingVia.TabIndex = 14
        Me.LabelReceivingVia.Text = "Receiving via:"
        '
        'ButtonFinish
        '
        Me.ButtonFinish.Enabled = False
        Me.ButtonFinish.Location = New System.Drawing.Point(265, 307)
        Me.ButtonFinish.Name = "ButtonFinish"
        Me.ButtonFinish.Size = New System.Drawing.Size(75, 23)
        Me.ButtonFinish.TabIndex = 15
        Me.ButtonFinish.Text = "Finish"
        Me.ButtonFinish.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(12, 307)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 16
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(13, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(327, 43)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Welcome to the Guided Configuration of scanTX. "
        '
        'LinkLabel1BI
        '
        Me.LinkLabel1BI.AutoSize = True
        Me.LinkLabel1BI.Location = New System.Drawing.Point(29, 150)
        Me.LinkLabel1BI.Name = "LinkLabel1BI"
        Me.LinkLabel1BI.Size = New System.Drawing.Size(212, 13)
        Me.LinkLabel1BI.TabIndex = 18
        Me.LinkLabel1BI.TabStop = True
        Me.LinkLabel1BI.Text = "How to create a Batch Input Recording File"
        Me.LinkLabel1BI.Visible = False
        '
        'ComboBoxMethod
        '
        Me.ComboBoxMethod.BackColor = System.Drawing.Color.LightSalmon
        Me.ComboBoxMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxMethod.FormattingEnabled = True
        Me.ComboBoxMethod.Location = New System.Drawing.Point(32, 68)
        Me.ComboBoxMethod.Name = "ComboBoxMethod"
        Me.ComboBoxMethod.Size = New System.Drawing.Size(125, 21)
        Me.ComboBoxMethod.TabIndex = 19
        '
        'LabelMethod
        '
        Me.LabelMethod.AutoSize = True
        Me.LabelMethod.Location = New System.Drawing.Point(30, 51)
        Me.LabelMethod.Name = "LabelMethod"
        Me.LabelMethod.Size = New System.Drawing.Size(46, 13)
        Me.LabelMethod.TabIndex = 20
        Me.LabelMethod.Text = "Method:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "1.)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 257)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "5.)"
        '
        'LinkLabel2GuiScript
        '
        Me.LinkLabel2GuiScript.AutoSize = True
        Me.LinkLabel2GuiScript.Location = New System.Drawing.Point(30, 150)
        Me.LinkLabel2GuiScript.Name = "LinkLabel2GuiScript"
        Me.LinkLabel2GuiScript.Size = New System.Drawing.Size(220, 13)
        Me.LinkLabel2GuiScript.TabIndex = 23
        Me.LinkLabel2GuiScript.TabStop = True
        Me.LinkLabel2GuiScript.Text = "How to create a GUI Scripting Recording File"
        Me.LinkLabel2GuiScript.Visible = False
        '
        'LinkLabel3Methods
        '
        Me.LinkLabel3Methods.AutoSize = True
        Me.LinkLabel3Methods.Location = New System.Drawing.Point(173, 71)
        Me.LinkLabel3Methods.Name = "LinkLabel3Methods"
        Me.LinkLabel3Methods.Size = New System.Drawing.Size(100, 13)
        Me.LinkLabel3Methods.TabIndex = 24
        Me.LinkLabel3Methods.TabStop = True
        Me.LinkLabel3Methods.Text = "Supported Methods"
        '
        'LinkLabel4HowScan
        '
        Me.LinkLabel4HowScan.AutoSize = True
        Me.LinkLabel4HowScan.Location = New System.Drawing.Point(30, 215)
        Me.LinkLabel4HowScan.Name = "LinkLabel4HowScan"
        Me.LinkLabel4HowScan.Size = New System.Drawing.Size(126, 13)
        Me.LinkLabel4HowScan.TabIndex = 25
        Me.LinkLabel4HowScan.TabStop = True
        Me.LinkLabel4HowScan.Text = "How Scans are validated"
        '
        'FormGuidedConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(352, 342)
        Me.Controls.Add(Me.LinkLabel4HowScan)
        Me.Controls.Add(Me.LinkLabel3Methods)
        Me.Controls.Add(Me.LinkLabel2GuiScript)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelMethod)
        Me.Controls.Add(Me.ComboBoxMethod)
        Me.Controls.Add(Me.LinkLabel1BI)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonFinish)
        Me.Controls.Add(Me.LabelReceivingVia)
        Me.Controls.Add(Me.ComboBoxReceivingVia)
        Me.Controls.Add(Me.PictureBoxDefineBatchInput)
        Me.Controls.Add(Me.PictureBoxDefineSAPConfig)
        Me.Controls.Add(Me.ButtonDefineRegEx)
        Me.Controls.Add(Me.LabelDefineRegEx)
        Me.Controls.Add(Me.PictureBoxDefineRegEx)
        Me.Controls.Add(Me.ButtonDefineInput)
        Me.Controls.Add(Me.LabelDefineBatchInput)
        Me.Controls.Add(Me.ButtonDefineSAPConfig)
        Me.Controls.Add(Me.LabelDefineSAPConfig)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(368, 228)
        Me.Name = "FormGuidedConfiguration"
        Me.Text = "scanTX Configuration"
        CType(Me.PictureBoxDefineRegEx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDefineSAPConfig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxDefineBatchInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ButtonDefineSAPConfig As Button
    Friend WithEvents LabelDefineSAPConfig As Label
    Friend WithEvents PictureBoxDefineRegEx As PictureBox
    Friend WithEvents ButtonDefineInput As Button
    Friend WithEvents LabelDefineBatchInput As Label
    Friend WithEvents ButtonDefineRegEx As Button
    Friend WithEvents LabelDefineRegEx As Label
    Friend WithEvents PictureBoxDefineSAPConfig As PictureBox
    Friend WithEvents PictureBoxDefineBatchInput As PictureBox
    Friend WithEvents ComboBoxReceivingVia As ComboBox
    Friend WithEvents LabelReceivingVia As Label
    Friend WithEvents ButtonFinish As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents LinkLabel1BI As LinkLabel
    Friend WithEvents ComboBoxMethod As ComboBox
    Friend WithEvents LabelMethod As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents LinkLabel2GuiScript As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3Methods As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel4HowScan As System.Windows.Forms.LinkLabel
End Class
