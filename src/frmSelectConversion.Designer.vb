<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectConversion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectConversion))
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnRegex = New System.Windows.Forms.Button()
        Me.btnRegExN = New System.Windows.Forms.Button()
        Me.txtRegExN = New System.Windows.Forms.TextBox()
        Me.txtRegEx = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnDate = New System.Windows.Forms.Button()
        Me.btnTime = New System.Windows.Forms.Button()
        Me.btnMTIME = New System.Windows.Forms.Button()
        Me.btnSDATE = New System.Windows.Forms.Button()
        Me.btnCreate = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LabelLength = New System.Windows.Forms.Label()
        Me.TextBoxOffset = New System.Windows.Forms.TextBox()
        Me.LabelOffset = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxLength = New System.Windows.Forms.TextBox()
        Me.ComboBoxSelect = New System.Windows.Forms.ComboBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCopy
        '
        Me.btnCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCopy.Location = New System.Drawing.Point(311, 18)
        Me.btnCopy.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(445, 46)
        Me.btnCopy.TabIndex = 0
        Me.btnCopy.Text = "Copy Scan Value without conversion"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnRegex
        '
        Me.btnRegex.Location = New System.Drawing.Point(15, 126)
        Me.btnRegex.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnRegex.Name = "btnRegex"
        Me.btnRegex.Size = New System.Drawing.Size(442, 46)
        Me.btnRegex.TabIndex = 1
        Me.btnRegex.Text = "Convert value using Regular Expression 1st match"
        Me.btnRegex.UseVisualStyleBackColor = True
        '
        'btnRegExN
        '
        Me.btnRegExN.Location = New System.Drawing.Point(15, 182)
        Me.btnRegExN.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnRegExN.Name = "btnRegExN"
        Me.btnRegExN.Size = New System.Drawing.Size(442, 46)
        Me.btnRegExN.TabIndex = 2
        Me.btnRegExN.Text = "Convert value using Regular Expression , select match"
        Me.btnRegExN.UseVisualStyleBackColor = True
        '
        'txtRegExN
        '
        Me.txtRegExN.Location = New System.Drawing.Point(681, 189)
        Me.txtRegExN.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtRegExN.MaxLength = 4
        Me.txtRegExN.Name = "txtRegExN"
        Me.txtRegExN.Size = New System.Drawing.Size(54, 26)
        Me.txtRegExN.TabIndex = 3
        Me.txtRegExN.Text = "1"
        Me.txtRegExN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRegEx
        '
        Me.txtRegEx.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRegEx.Location = New System.Drawing.Point(15, 68)
        Me.txtRegEx.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtRegEx.Name = "txtRegEx"
        Me.txtRegEx.Size = New System.Drawing.Size(720, 26)
        Me.txtRegEx.TabIndex = 4
        Me.txtRegEx.Text = "[0-9]{1,10}"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 43)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(192, 20)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Using Regular Expression"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(490, 268)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(179, 20)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Number of match, (1..n):"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(648, 406)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 35)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnDate
        '
        Me.btnDate.Location = New System.Drawing.Point(34, 340)
        Me.btnDate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnDate.Name = "btnDate"
        Me.btnDate.Size = New System.Drawing.Size(250, 46)
        Me.btnDate.TabIndex = 8
        Me.btnDate.Text = "Set Date {dd.MM.yyyy)"
        Me.btnDate.UseVisualStyleBackColor = True
        '
        'btnTime
        '
        Me.btnTime.Location = New System.Drawing.Point(34, 395)
        Me.btnTime.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnTime.Name = "btnTime"
        Me.btnTime.Size = New System.Drawing.Size(250, 46)
        Me.btnTime.TabIndex = 9
        Me.btnTime.Text = "Set Time (hh:mm:ss)"
        Me.btnTime.UseVisualStyleBackColor = True
        '
        'btnMTIME
        '
        Me.btnMTIME.Location = New System.Drawing.Point(338, 395)
        Me.btnMTIME.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnMTIME.Name = "btnMTIME"
        Me.btnMTIME.Size = New System.Drawing.Size(250, 46)
        Me.btnMTIME.TabIndex = 11
        Me.btnMTIME.Text = "Set Time (hh:mm)"
        Me.btnMTIME.UseVisualStyleBackColor = True
        '
        'btnSDATE
        '
        Me.btnSDATE.Location = New System.Drawing.Point(338, 340)
        Me.btnSDATE.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSDATE.Name = "btnSDATE"
        Me.btnSDATE.Size = New System.Drawing.Size(250, 46)
        Me.btnSDATE.TabIndex = 10
        Me.btnSDATE.Text = "Set Date {yyyyMMdd)"
        Me.btnSDATE.UseVisualStyleBackColor = True
        '
        'btnCreate
        '
        Me.btnCreate.Location = New System.Drawing.Point(398, 23)
        Me.btnCreate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(339, 35)
        Me.btnCreate.TabIndex = 12
        Me.btnCreate.Text = "Create Regular Expression"
        Me.btnCreate.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.LabelLength)
        Me.Panel1.Controls.Add(Me.TextBoxOffset)
        Me.Panel1.Controls.Add(Me.LabelOffset)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btnCreate)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtRegEx)
        Me.Panel1.Controls.Add(Me.txtRegExN)
        Me.Panel1.Controls.Add(Me.btnRegExN)
        Me.Panel1.Controls.Add(Me.btnRegex)
        Me.Panel1.Location = New System.Drawing.Point(20, 74)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(754, 249)
        Me.Panel1.TabIndex = 13
        '
        'LabelLength
        '
        Me.LabelLength.AutoSize = True
        Me.LabelLength.Location = New System.Drawing.Point(608, 140)
        Me.LabelLength.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelLength.Name = "LabelLength"
        Me.LabelLength.Size = New System.Drawing.Size(63, 20)
        Me.LabelLength.TabIndex = 15
        Me.LabelLength.Text = "Length:"
        '
        'TextBoxOffset
        '
        Me.TextBoxOffset.Location = New System.Drawing.Point(532, 135)
        Me.TextBoxOffset.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TextBoxOffset.MaxLength = 4
        Me.TextBoxOffset.Name = "TextBoxOffset"
        Me.TextBoxOffset.Size = New System.Drawing.Size(54, 26)
        Me.TextBoxOffset.TabIndex = 14
        Me.TextBoxOffset.Text = "0"
        Me.TextBoxOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelOffset
        '
        Me.LabelOffset.AutoSize = True
        Me.LabelOffset.Location = New System.Drawing.Point(466, 140)
        Me.LabelOffset.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelOffset.Name = "LabelOffset"
        Me.LabelOffset.Size = New System.Drawing.Size(57, 20)
        Me.LabelOffset.TabIndex = 14
        Me.LabelOffset.Text = "Offset:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 9)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(236, 20)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Conversion of Scan Values"
        '
        'TextBoxLength
        '
        Me.TextBoxLength.Location = New System.Drawing.Point(700, 209)
        Me.TextBoxLength.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TextBoxLength.MaxLength = 4
        Me.TextBoxLength.Name = "TextBoxLength"
        Me.TextBoxLength.Size = New System.Drawing.Size(54, 26)
        Me.TextBoxLength.TabIndex = 16
        Me.TextBoxLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComboBoxSelect
        '
        Me.ComboBoxSelect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxSelect.FormattingEnabled = True
        Me.ComboBoxSelect.Location = New System.Drawing.Point(39, 28)
        Me.ComboBoxSelect.Name = "ComboBoxSelect"
        Me.ComboBoxSelect.Size = New System.Drawing.Size(245, 28)
        Me.ComboBoxSelect.TabIndex = 17
        '
        'frmSelectConversion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 455)
        Me.Controls.Add(Me.ComboBoxSelect)
        Me.Controls.Add(Me.TextBoxLength)
        Me.Controls.Add(Me.btnMTIME)
        Me.Controls.Add(Me.btnSDATE)
        Me.Controls.Add(Me.btnTime)
        Me.Controls.Add(Me.btnDate)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmSelectConversion"
        Me.Text = "Conversion of Value"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnCopy As Button
    Friend WithEvents btnRegex As Button
    Friend WithEvents btnRegExN As Button
    Friend WithEvents txtRegExN As TextBox
    Friend WithEvents txtRegEx As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnDate As Button
    Friend WithEvents btnTime As Button
    Friend WithEvents btnMTIME As Button
    Friend WithEvents btnSDATE As Button
    Friend WithEvents btnCreate As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents LabelLength As Label
    Friend WithEvents TextBoxOffset As TextBox
    Friend WithEvents LabelOffset As Label
    Friend WithEvents TextBoxLength As TextBox
    Friend WithEvents ComboBoxSelect As ComboBox
End Class
