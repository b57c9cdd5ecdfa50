<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWebScriptAlter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWebScriptAlter))
        Me.LabelWebScriptName = New System.Windows.Forms.Label()
        Me.RichTextBoxWebScriptName = New System.Windows.Forms.RichTextBox()
        Me.LabelComment = New System.Windows.Forms.Label()
        Me.RichTextBoxComment = New System.Windows.Forms.RichTextBox()
        Me.LabelSource = New System.Windows.Forms.Label()
        Me.LabelSpreadSheet = New System.Windows.Forms.Label()
        Me.RichTextBoxSource = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxSpreadSheet = New System.Windows.Forms.RichTextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonEdit = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelWebScriptName
        '
        Me.LabelWebScriptName.AutoSize = True
        Me.LabelWebScriptName.Location = New System.Drawing.Point(32, 21)
        Me.LabelWebScriptName.Name = "LabelWebScriptName"
        Me.LabelWebScriptName.Size = New System.Drawing.Size(38, 13)
        Me.LabelWebScriptName.TabIndex = 0
        Me.LabelWebScriptName.Text = "Name:"
        '
        'RichTextBoxWebScriptName
        '
        Me.RichTextBoxWebScriptName.Location = New System.Drawing.Point(76, 18)
        Me.RichTextBoxWebScriptName.Multiline = False
        Me.RichTextBoxWebScriptName.Name = "RichTextBoxWebScriptName"
        Me.RichTextBoxWebScriptName.ReadOnly = True
        Me.RichTextBoxWebScriptName.Size = New System.Drawing.Size(230, 21)
        Me.RichTextBoxWebScriptName.TabIndex = 1
        Me.RichTextBoxWebScriptName.Text = ""
        '
        'LabelComment
        '
        Me.LabelComment.AutoSize = True
        Me.LabelComment.Location = New System.Drawing.Point(16, 61)
        Me.LabelComment.Name = "LabelComment"
        Me.LabelComment.Size = New System.Drawing.Size(54, 13)
        Me.LabelComment.TabIndex = 2
        Me.LabelComment.Text = "Comment:"
        '
        'RichTextBoxComment
        '
        Me.RichTextBoxComment.Location = New System.Drawing.Point(76, 58)
        Me.RichTextBoxComment.Multiline = False
        Me.RichTextBoxComment.Name = "RichTextBoxComment"
        Me.RichTextBoxComment.ReadOnly = True
        Me.RichTextBoxComment.Size = New System.Drawing.Size(230, 21)
        Me.RichTextBoxComment.TabIndex = 3
        Me.RichTextBoxComment.Text = ""
        '
        'LabelSource
        '
        Me.LabelSource.AutoSize = True
        Me.LabelSource.Location = New System.Drawing.Point(388, 21)
        Me.LabelSource.Name = "LabelSource"
        Me.LabelSource.Size = New System.Drawing.Size(44, 13)
        Me.LabelSource.TabIndex = 4
        Me.LabelSource.Text = "Source:"
        '
        'LabelSpreadSheet
        '
        Me.LabelSpreadSheet.AutoSize = True
        Me.LabelSpreadSheet.Location = New System.Drawing.Point(360, 61)
        Me.LabelSpreadSheet.Name = "LabelSpreadSheet"
        Me.LabelSpreadSheet.Size = New System.Drawing.Size(70, 13)
        Me.LabelSpreadSheet.TabIndex = 5
        Me.LabelSpreadSheet.Text = "Spreadsheet:"
        '
        'RichTextBoxSource
        '
        Me.RichTextBoxSource.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxSource.Location = New System.Drawing.Point(438, 18)
        Me.RichTextBoxSource.Multiline = False
        Me.RichTextBoxSource.Name = "RichTextBoxSource"
        Me.RichTextBoxSource.ReadOnly = True
        Me.RichTextBoxSource.Size = New System.Drawing.Size(230, 21)
        Me.RichTextBoxSource.TabIndex = 6
        Me.RichTextBoxSource.Text = ""
        '
        'RichTextBoxSpreadSheet
        '
        Me.RichTextBoxSpreadSheet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxSpreadSheet.Location = New System.Drawing.Point(438, 58)
        Me.RichTextBoxSpreadSheet.Multiline = False
        Me.RichTextBoxSpreadSheet.Name = "RichTextBoxSpreadSheet"
        Me.RichTextBoxSpreadSheet.ReadOnly = True
        Me.RichTextBoxSpreadSheet.Size = New System.Drawing.Size(230, 21)
        Me.RichTextBoxSpreadSheet.TabIndex = 7
        Me.RichTextBoxSpreadSheet.Text = ""
        '
        'DataGridView1
        '
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(19, 97)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersWidth = 62
        Me.DataGridView1.Size = New System.Drawing.Size(649, 253)
        Me.DataGridView1.TabIndex = 8
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(19, 361)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 9
        Me.ButtonCancel.Text = "Close"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(309, 361)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 10
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonEdit
        '
        Me.ButtonEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonEdit.Location = New System.Drawing.Point(593, 361)
        Me.ButtonEdit.Name = "ButtonEdit"
        Me.ButtonEdit.Size = New System.Drawing.Size(75, 23)
        Me.ButtonEdit.TabIndex = 11
        Me.ButtonEdit.Text = "Edit"
        Me.ButtonEdit.UseVisualStyleBackColor = True
        '
        'FormWebScriptAlter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 396)
        Me.Controls.Add(Me.ButtonEdit)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.RichTextBoxSpreadSheet)
        Me.Controls.Add(Me.RichTextBoxSource)
        Me.Controls.Add(Me.LabelSpreadSheet)
        Me.Controls.Add(Me.LabelSource)
        Me.Controls.Add(Me.RichTextBoxComment)
        Me.Controls.Add(Me.LabelComment)
        Me.Controls.Add(Me.RichTextBoxWebScriptName)
        Me.Controls.Add(Me.LabelWebScriptName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormWebScriptAlter"
        Me.Text = "Edit WebScript"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelWebScriptName As Label
    Friend WithEvents RichTextBoxWebScriptName As RichTextBox
    Friend WithEvents LabelComment As Label
    Private WithEvents RichTextBoxComment As RichTextBox
    Friend WithEvents LabelSource As Label
    Friend WithEvents LabelSpreadSheet As Label
    Friend WithEvents RichTextBoxSource As RichTextBox
    Friend WithEvents RichTextBoxSpreadSheet As RichTextBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonSave As Button
    Friend WithEvents ButtonEdit As Button
End Class
