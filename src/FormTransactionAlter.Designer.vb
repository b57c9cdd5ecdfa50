<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormTransactionAlter
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTransactionAlter))
        Me.LabelTransactionName = New System.Windows.Forms.Label()
        Me.LabelComment = New System.Windows.Forms.Label()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ComboBoxTransactionType = New System.Windows.Forms.ComboBox()
        Me.LabelTransactionType = New System.Windows.Forms.Label()
        Me.ButtonValueValidation = New System.Windows.Forms.Button()
        Me.LabelTransactionTypeDisplay = New System.Windows.Forms.Label()
        Me.ButtonSelectTransaction = New System.Windows.Forms.Button()
        Me.ButtonMessageHandling = New System.Windows.Forms.Button()
        Me.RichTextBoxTransactionName = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxComment = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxBatchInput = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'LabelTransactionName
        '
        Me.LabelTransactionName.AutoSize = True
        Me.LabelTransactionName.Location = New System.Drawing.Point(53, 15)
        Me.LabelTransactionName.Name = "LabelTransactionName"
        Me.LabelTransactionName.Size = New System.Drawing.Size(38, 13)
        Me.LabelTransactionName.TabIndex = 0
        Me.LabelTransactionName.Text = "Name:"
        '
        'LabelComment
        '
        Me.LabelComment.AutoSize = True
        Me.LabelComment.Location = New System.Drawing.Point(37, 54)
        Me.LabelComment.Name = "LabelComment"
        Me.LabelComment.Size = New System.Drawing.Size(54, 13)
        Me.LabelComment.TabIndex = 1
        Me.LabelComment.Text = "Comment:"
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(375, 125)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(66, 23)
        Me.ButtonSave.TabIndex = 4
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(12, 125)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(66, 23)
        Me.ButtonCancel.TabIndex = 5
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ComboBoxTransactionType
        '
        Me.ComboBoxTransactionType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxTransactionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTransactionType.FormattingEnabled = True
        Me.ComboBoxTransactionType.Location = New System.Drawing.Point(343, 12)
        Me.ComboBoxTransactionType.Name = "ComboBoxTransactionType"
        Me.ComboBoxTransactionType.Size = New System.Drawing.Size(98, 21)
        Me.ComboBoxTransactionType.TabIndex = 6
        '
        'LabelTransactionType
        '
        Me.LabelTransactionType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTransactionType.AutoSize = True
        Me.LabelTransactionType.Location = New System.Drawing.Point(303, 15)
        Me.LabelTransactionType.Name = "LabelTransactionType"
        Me.LabelTransactionType.Size = New System.Drawing.Size(34, 13)
        Me.LabelTransactionType.TabIndex = 7
        Me.LabelTransactionType.Text = "Type:"
        '
        'ButtonValueValidation
        '
        Me.ButtonValueValidation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonValueValidation.Location = New System.Drawing.Point(84, 125)
        Me.ButtonValueValidation.Name = "ButtonValueValidation"
        Me.ButtonValueValidation.Size = New System.Drawing.Size(104, 23)
        Me.ButtonValueValidation.TabIndex = 8
        Me.ButtonValueValidation.Text = "Value Validation"
        Me.ButtonValueValidation.UseVisualStyleBackColor = True
        '
        'LabelTransactionTypeDisplay
        '
        Me.LabelTransactionTypeDisplay.Location = New System.Drawing.Point(12, 94)
        Me.LabelTransactionTypeDisplay.Name = "LabelTransactionTypeDisplay"
        Me.LabelTransactionTypeDisplay.Size = New System.Drawing.Size(79, 13)
        Me.LabelTransactionTypeDisplay.TabIndex = 9
        Me.LabelTransactionTypeDisplay.Text = "BatchInput:"
        Me.LabelTransactionTypeDisplay.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ButtonSelectTransaction
        '
        Me.ButtonSelectTransaction.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSelectTransaction.Location = New System.Drawing.Point(375, 89)
        Me.ButtonSelectTransaction.Name = "ButtonSelectTransaction"
        Me.ButtonSelectTransaction.Size = New System.Drawing.Size(66, 23)
        Me.ButtonSelectTransaction.TabIndex = 11
        Me.ButtonSelectTransaction.Text = "Select"
        Me.ButtonSelectTransaction.UseVisualStyleBackColor = True
        '
        'ButtonMessageHandling
        '
        Me.ButtonMessageHandling.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonMessageHandling.Location = New System.Drawing.Point(194, 125)
        Me.ButtonMessageHandling.Name = "ButtonMessageHandling"
        Me.ButtonMessageHandling.Size = New System.Drawing.Size(118, 23)
        Me.ButtonMessageHandling.TabIndex = 12
        Me.ButtonMessageHandling.Text = "Message Handling"
        Me.ButtonMessageHandling.UseVisualStyleBackColor = True
        '
        'RichTextBoxTransactionName
        '
        Me.RichTextBoxTransactionName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxTransactionName.Location = New System.Drawing.Point(97, 12)
        Me.RichTextBoxTransactionName.Multiline = False
        Me.RichTextBoxTransactionName.Name = "RichTextBoxTransactionName"
        Me.RichTextBoxTransactionName.Size = New System.Drawing.Size(200, 20)
        Me.RichTextBoxTransactionName.TabIndex = 13
        Me.RichTextBoxTransactionName.Text = ""
        '
        'RichTextBoxComment
        '
        Me.RichTextBoxComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxComment.Location = New System.Drawing.Point(97, 51)
        Me.RichTextBoxComment.Multiline = False
        Me.RichTextBoxComment.Name = "RichTextBoxComment"
        Me.RichTextBoxComment.ReadOnly = True
        Me.RichTextBoxComment.Size = New System.Drawing.Size(344, 20)
        Me.RichTextBoxComment.TabIndex = 14
        Me.RichTextBoxComment.Text = ""
        '
        'RichTextBoxBatchInput
        '
        Me.RichTextBoxBatchInput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxBatchInput.Location = New System.Drawing.Point(97, 91)
        Me.RichTextBoxBatchInput.Multiline = False
        Me.RichTextBoxBatchInput.Name = "RichTextBoxBatchInput"
        Me.RichTextBoxBatchInput.ReadOnly = True
        Me.RichTextBoxBatchInput.Size = New System.Drawing.Size(245, 20)
        Me.RichTextBoxBatchInput.TabIndex = 15
        Me.RichTextBoxBatchInput.Text = ""
        '
        'FormTransactionAlter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(453, 160)
        Me.Controls.Add(Me.RichTextBoxBatchInput)
        Me.Controls.Add(Me.RichTextBoxComment)
        Me.Controls.Add(Me.RichTextBoxTransactionName)
        Me.Controls.Add(Me.ButtonMessageHandling)
        Me.Controls.Add(Me.ButtonSelectTransaction)
        Me.Controls.Add(Me.LabelTransactionTypeDisplay)
        Me.Controls.Add(Me.ButtonValueValidation)
        Me.Controls.Add(Me.LabelTransactionType)
        Me.Controls.Add(Me.ComboBoxTransactionType)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.LabelComment)
        Me.Controls.Add(Me.LabelTransactionName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormTransactionAlter"
        Me.Text = "Edit Transaction"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelTransactionName As Label
    Friend WithEvents LabelComment As Label
    Friend WithEvents ButtonSave As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ComboBoxTransactionType As ComboBox
    Friend WithEvents LabelTransactionType As Label
    Friend WithEvents ButtonValueValidation As Button
    Friend WithEvents LabelTransactionTypeDisplay As Label
    Friend WithEvents ButtonSelectTransaction As Button
    Friend WithEvents ButtonMessageHandling As Button
    Friend WithEvents RichTextBoxTransactionName As RichTextBox
    Friend WithEvents RichTextBoxComment As RichTextBox
    Friend WithEvents RichTextBoxBatchInput As RichTextBox
End Class
