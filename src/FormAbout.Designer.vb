<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAbout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAbout))
        Me.LabelVersion = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBoxPCID = New System.Windows.Forms.TextBox()
        Me.LabelVersionText = New System.Windows.Forms.Label()
        Me.LabelPCID = New System.Windows.Forms.Label()
        Me.LabelLK = New System.Windows.Forms.Label()
        Me.TextBoxLK = New System.Windows.Forms.TextBox()
        Me.LabelValidUntil = New System.Windows.Forms.Label()
        Me.LabelExpireDate = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LabelLicenceType = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelVersion
        '
        Me.LabelVersion.AutoSize = True
        Me.LabelVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVersion.Location = New System.Drawing.Point(15, 98)
        Me.LabelVersion.Name = "LabelVersion"
        Me.LabelVersion.Size = New System.Drawing.Size(122, 33)
        Me.LabelVersion.TabIndex = 0
        Me.LabelVersion.Text = "Version:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(63, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Scan_tx
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(143, 43)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'TextBoxPCID
        '
        Me.TextBoxPCID.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxPCID.Location = New System.Drawing.Point(107, 175)
        Me.TextBoxPCID.Name = "TextBoxPCID"
        Me.TextBoxPCID.ReadOnly = True
        Me.TextBoxPCID.Size = New System.Drawing.Size(231, 28)
        Me.TextBoxPCID.TabIndex = 3
        '
        'LabelVersionText
        '
        Me.LabelVersionText.AutoSize = True
        Me.LabelVersionText.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVersionText.Location = New System.Drawing.Point(101, 98)
        Me.LabelVersionText.Name = "LabelVersionText"
        Me.LabelVersionText.Size = New System.Drawing.Size(167, 33)
        Me.LabelVersionText.TabIndex = 4
        Me.LabelVersionText.Text = "versionText"
        '
        'LabelPCID
        '
        Me.LabelPCID.AutoSize = True
        Me.LabelPCID.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPCID.Location = New System.Drawing.Point(44, 174)
        Me.LabelPCID.Name = "LabelPCID"
        Me.LabelPCID.Size = New System.Drawing.Size(92, 33)
        Me.LabelPCID.TabIndex = 5
        Me.LabelPCID.Text = "PCID:"
        '
        'LabelLK
        '
        Me.LabelLK.AutoSize = True
        Me.LabelLK.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLK.Location = New System.Drawing.Point(64, 209)
        Me.LabelLK.Name = "LabelLK"
        Me.LabelLK.Size = New System.Drawing.Size(58, 33)
        Me.LabelLK.TabIndex = 7
        Me.LabelLK.Text = "LK:"
        '
        'TextBoxLK
        '
        Me.TextBoxLK.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxLK.Location = New System.Drawing.Point(107, 210)
        Me.TextBoxLK.Name = "TextBoxLK"
        Me.TextBoxLK.ReadOnly = True
        Me.TextBoxLK.Size = New System.Drawing.Size(231, 28)
        Me.TextBoxLK.TabIndex = 6
        '
        'LabelValidUntil
        '
        Me.LabelValidUntil.AutoSize = True
        Me.LabelValidUntil.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelValidUntil.Location = New System.Drawing.Point(5, 270)
        Me.LabelValidUntil.Name = "LabelValidUntil"
        Me.LabelValidUntil.Size = New System.Drawing.Size(150, 33)
        Me.LabelValidUntil.TabIndex = 8
        Me.LabelValidUntil.Text = "Valid until:"
        '
        'LabelExpireDate
        '
        Me.LabelExpireDate.AutoSize = True
        Me.LabelExpireDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelExpireDate.Location = New System.Drawing.Point(108, 270)
        Me.LabelExpireDate.Name = "LabelExpireDate"
        Me.LabelExpireDate.Size = New System.Drawing.Size(156, 33)
        Me.LabelExpireDate.TabIndex = 9
        Me.LabelExpireDate.Text = "expireDate"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(434, 287)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel1.TabIndex = 10
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "TELMEDOR.example"
        '
        'LabelLicenceType
        '
        Me.LabelLicenceType.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLicenceType.Location = New System.Drawing.Point(344, 171)
        Me.LabelLicenceType.Name = "LabelLicenceType"
        Me.LabelLicenceType.Size = New System.Drawing.Size(149, 64)
        Me.LabelLicenceType.TabIndex = 11
        Me.LabelLicenceType.Text = "Testlicence"
        Me.LabelLicenceType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FormAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(498, 309)
        Me.Controls.Add(Me.LabelLicenceType)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.LabelExpireDate)
        Me.Controls.Add(Me.LabelValidUntil)
        Me.Controls.Add(Me.LabelLK)
        Me.Controls.Add(Me.TextBoxLK)
        Me.Controls.Add(Me.LabelPCID)
        Me.Controls.Add(Me.LabelVersionText)
        Me.Controls.Add(Me.TextBoxPCID)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabelVersion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormAbout"
        Me.Text = "scanTX About"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelVersion As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents TextBoxPCID As TextBox
    Friend WithEvents LabelVersionText As Label
    Friend WithEvents LabelPCID As Label
    Friend WithEvents LabelLK As Label
    Friend WithEvents TextBoxLK As TextBox
    Friend WithEvents LabelValidUntil As Label
    Friend WithEvents LabelExpireDate As Label
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents LabelLicenceType As Label
End Class
