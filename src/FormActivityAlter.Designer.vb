<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormActivityAlter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormActivityAlter))
        Me.LabelActivityName = New System.Windows.Forms.Label()
        Me.LabelComment = New System.Windows.Forms.Label()
        Me.DataGridViewTransactions = New System.Windows.Forms.DataGridView()
        Me.ButtonAddTransaction = New System.Windows.Forms.Button()
        Me.ButtonRemoveTransaction = New System.Windows.Forms.Button()
        Me.ButtonEditTransaction = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.TabControlBlePonts = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ButtonAddNewTransaction = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ButtonAddNewTrigger = New System.Windows.Forms.Button()
        Me.DataGridViewTriggers = New System.Windows.Forms.DataGridView()
        Me.ButtonAddTriger = New System.Windows.Forms.Button()
        Me.ButtonRemoveTrigger = New System.Windows.Forms.Button()
        Me.ButtonEditTrigger = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ButtonAddNewBarcode = New System.Windows.Forms.Button()
        Me.ButtonRemoveBarcode = New System.Windows.Forms.Button()
        Me.ButtonEditBarcode = New System.Windows.Forms.Button()
        Me.ButtonAddBarcode = New System.Windows.Forms.Button()
        Me.DataGridViewBarcodes = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ButtonAddNewBlePoint = New System.Windows.Forms.Button()
        Me.ButtonRemoveBlePoint = New System.Windows.Forms.Button()
        Me.ButtonEditBlePoint = New System.Windows.Forms.Button()
        Me.ButtonAddBlePont = New System.Windows.Forms.Button()
        Me.DataGridViewBlePoints = New System.Windows.Forms.DataGridView()
        Me.RichTextBoxActivityName = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxComment = New System.Windows.Forms.RichTextBox()
        CType(Me.DataGridViewTransactions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlBlePonts.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridViewTriggers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.DataGridViewBarcodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridViewBlePoints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelActivityName
        '
        Me.LabelActivityName.AutoSize = True
        Me.LabelActivityName.Location = New System.Drawing.Point(16, 21)
        Me.LabelActivityName.Name = "LabelActivityName"
        Me.LabelActivityName.Size = New System.Drawing.Size(75, 13)
        Me.LabelActivityName.TabIndex = 0
        Me.LabelActivityName.Text = "Activity Name:"
        '
        'LabelComment
        '
        Me.LabelComment.AutoSize = True
        Me.LabelComment.Location = New System.Drawing.Point(375, 21)
        Me.LabelComment.Name = "LabelComment"
        Me.LabelComment.Size = New System.Drawing.Size(54, 13)
        Me.LabelComment.TabIndex = 2
        Me.LabelComment.Text = "Comment:"
        '
        'DataGridViewTransactions
        '
        Me.DataGridViewTransactions.AllowUserToAddRows = False
        Me.DataGridViewTransactions.AllowUserToDeleteRows = False
        Me.DataGridViewTransactions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewTransactions.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewTransactions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewTransactions.Location = New System.Drawing.Point(16, 15)
        Me.DataGridViewTransactions.MultiSelect = False
        Me.DataGridViewTransactions.Name = "DataGridViewTransactions"
        Me.DataGridViewTransactions.ReadOnly = True
        Me.DataGridViewTransactions.Size = New System.Drawing.Size(619, 197)
        Me.DataGridViewTransactions.TabIndex = 4
        '
        'ButtonAddTransaction
        '
        Me.ButtonAddTransaction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddTransaction.Location = New System.Drawing.Point(16, 226)
        Me.ButtonAddTransaction.Name = "ButtonAddTransaction"
        Me.ButtonAddTransaction.Size = New System.Drawing.Size(129, 23)
        Me.ButtonAddTransaction.TabIndex = 6
        Me.ButtonAddTransaction.Text = "Add Transaction"
        Me.ButtonAddTransaction.UseVisualStyleBackColor = True
        '
        'ButtonRemoveTransaction
        '
        Me.ButtonRemoveTransaction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRemoveTransaction.Location = New System.Drawing.Point(506, 226)
        Me.ButtonRemoveTransaction.Name = "ButtonRemoveTransaction"
        Me.ButtonRemoveTransaction.Size = New System.Drawing.Size(129, 23)
        Me.ButtonRemoveTransaction.TabIndex = 7
        Me.ButtonRemoveTransaction.Text = "Remove Transaction"
        Me.ButtonRemoveTransaction.UseVisualStyleBackColor = True
        '
        'ButtonEditTransaction
        '
        Me.ButtonEditTransaction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditTransaction.Location = New System.Drawing.Point(343, 226)
        Me.ButtonEditTransaction.Name = "ButtonEditTransaction"
        Me.ButtonEditTransaction.Size = New System.Drawing.Size(129, 23)
        Me.ButtonEditTransaction.TabIndex = 8
        Me.ButtonEditTransaction.Text = "Edit Transaction"
        Me.ButtonEditTransaction.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(15, 361)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 9
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.Location = New System.Drawing.Point(599, 361)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 10
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'TabControlBlePonts
        '
        Me.TabControlBlePonts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControlBlePonts.Controls.Add(Me.TabPage1)
        Me.TabControlBlePonts.Controls.Add(Me.TabPage2)
        Me.TabControlBlePonts.Controls.Add(Me.TabPage4)
        Me.TabControlBlePonts.Controls.Add(Me.TabPage3)
        Me.TabControlBlePonts.Location = New System.Drawing.Point(15, 54)
        Me.TabControlBlePonts.Name = "TabControlBlePonts"
        Me.TabControlBlePonts.SelectedIndex = 0
        Me.TabControlBlePonts.Size = New System.Drawing.Size(663, 292)
        Me.TabControlBlePonts.TabIndex = 11
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.ButtonAddNewTransaction)
        Me.TabPage1.Controls.Add(Me.DataGridViewTransactions)
        Me.TabPage1.Controls.Add(Me.ButtonAddTransaction)
        Me.TabPage1.Controls.Add(Me.ButtonRemoveTransaction)
        Me.TabPage1.Controls.Add(Me.ButtonEditTransaction)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(655, 266)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Transactions"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'ButtonAddNewTransaction
        '
        Me.ButtonAddNewTransaction.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddNewTransaction.Location = New System.Drawing.Point(179, 226)
        Me.ButtonAddNewTransaction.Name = "ButtonAddNewTransaction"
        Me.ButtonAddNewTransaction.Size = New System.Drawing.Size(129, 23)
        Me.ButtonAddNewTransaction.TabIndex = 9
        Me.ButtonAddNewTransaction.Text = "Add new Transaction"
        Me.ButtonAddNewTransaction.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ButtonAddNewTrigger)
        Me.TabPage2.Controls.Add(Me.DataGridViewTriggers)
        Me.TabPage2.Controls.Add(Me.ButtonAddTriger)
        Me.TabPage2.Controls.Add(Me.ButtonRemoveTrigger)
        Me.TabPage2.Controls.Add(Me.ButtonEditTrigger)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(655, 266)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Triggers"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ButtonAddNewTrigger
        '
        Me.ButtonAddNewTrigger.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddNewTrigger.Location = New System.Drawing.Point(179, 226)
        Me.ButtonAddNewTrigger.Name = "ButtonAddNewTrigger"
        Me.ButtonAddNewTrigger.Size = New System.Drawing.Size(129, 23)
        Me.ButtonAddNewTrigger.TabIndex = 13
        Me.ButtonAddNewTrigger.Text = "Add new Trigger"
        Me.ButtonAddNewTrigger.UseVisualStyleBackColor = True
        '
        'DataGridViewTriggers
        '
        Me.DataGridViewTriggers.AllowUserToAddRows = False
        Me.DataGridViewTriggers.AllowUserToDeleteRows = False
        Me.DataGridViewTriggers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewTriggers.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewTriggers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewTriggers.Location = New System.Drawing.Point(16, 15)
        Me.DataGridViewTriggers.MultiSelect = False
        Me.DataGridViewTriggers.Name = "DataGridViewTriggers"
        Me.DataGridViewTriggers.ReadOnly = True
        Me.DataGridViewTriggers.Size = New System.Drawing.Size(619, 197)
        Me.DataGridViewTriggers.TabIndex = 9
        '
        'ButtonAddTriger
        '
        Me.ButtonAddTriger.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddTriger.Location = New System.Drawing.Point(16, 226)
        Me.ButtonAddTriger.Name = "ButtonAddTriger"
        Me.ButtonAddTriger.Size = New System.Drawing.Size(129, 23)
        Me.ButtonAddTriger.TabIndex = 10
        Me.ButtonAddTriger.Text = "Add Trigger"
        Me.ButtonAddTriger.UseVisualStyleBackColor = True
        '
        'ButtonRemoveTrigger
        '
        Me.ButtonRemoveTrigger.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRemoveTrigger.Location = New System.Drawing.Point(506, 226)
        Me.ButtonRemoveTrigger.Name = "ButtonRemoveTrigger"
        Me.ButtonRemoveTrigger.Size = New System.Drawing.Size(129, 23)
        Me.ButtonRemoveTrigger.TabIndex = 11
        Me.ButtonRemoveTrigger.Text = "Remove Trigger"
        Me.ButtonRemoveTrigger.UseVisualStyleBackColor = True
        '
        'ButtonEditTrigger
        '
        Me.ButtonEditTrigger.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditTrigger.Location = New System.Drawing.Point(343, 226)
        Me.ButtonEditTrigger.Name = "ButtonEditTrigger"
        Me.ButtonEditTrigger.Size = New System.Drawing.Size(129, 23)
        Me.ButtonEditTrigger.TabIndex = 12
        Me.ButtonEditTrigger.Text = "Edit  Trigger"
        Me.ButtonEditTrigger.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.ButtonAddNewBarcode)
        Me.TabPage4.Controls.Add(Me.ButtonRemoveBarcode)
        Me.TabPage4.Controls.Add(Me.ButtonEditBarcode)
        Me.TabPage4.Controls.Add(Me.ButtonAddBarcode)
        Me.TabPage4.Controls.Add(Me.DataGridViewBarcodes)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(655, 266)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Command Barcodes"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'ButtonAddNewBarcode
        '
        Me.ButtonAddNewBarcode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddNewBarcode.Location = New System.Drawing.Point(179, 226)
        Me.ButtonAddNewBarcode.Name = "ButtonAddNewBarcode"
        Me.ButtonAddNewBarcode.Size = New System.Drawing.Size(129, 23)
        Me.ButtonAddNewBarcode.TabIndex = 4
        Me.ButtonAddNewBarcode.Text = "Add new Barcode"
        Me.ButtonAddNewBarcode.UseVisualStyleBackColor = True
        '
        'ButtonRemoveBarcode
        '
        Me.ButtonRemoveBarcode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRemoveBarcode.Location = New System.Drawing.Point(506, 226)
        Me.ButtonRemoveBarcode.Name = "ButtonRemoveBarcode"
        Me.ButtonRemoveBarcode.Size = New System.Drawing.Size(129, 23)
        Me.ButtonRemoveBarcode.TabIndex = 3
        Me.ButtonRemoveBarcode.Text = "Remove Barcode"
        Me.ButtonRemoveBarcode.UseVisualStyleBackColor = True
        '
        'ButtonEditBarcode
        '
        Me.ButtonEditBarcode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditBarcode.Location = New System.Drawing.Point(343, 226)
        Me.ButtonEditBarcode.Name = "ButtonEditBarcode"
        Me.ButtonEditBarcode.Size = New System.Drawing.Size(129, 23)
        Me.ButtonEditBarcode.TabIndex = 2
        Me.ButtonEditBarcode.Text = "Edit  Barcode"
        Me.ButtonEditBarcode.UseVisualStyleBackColor = True
        '
        'ButtonAddBarcode
        '
        Me.ButtonAddBarcode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddBarcode.Location = New System.Drawing.Point(16, 226)
        Me.ButtonAddBarcode.Name = "ButtonAddBarcode"
        Me.ButtonAddBarcode.Size = New System.Drawing.Size(129, 23)
        Me.ButtonAddBarcode.TabIndex = 1
        Me.ButtonAddBarcode.Text = "Add Barcode"
        Me.ButtonAddBarcode.UseVisualStyleBackColor = True
        '
        'DataGridViewBarcodes
        '
        Me.DataGridViewBarcodes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewBarcodes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewBarcodes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBarcodes.Location = New System.Drawing.Point(16, 15)
        Me.DataGridViewBarcodes.Name = "DataGridViewBarcodes"
        Me.DataGridViewBarcodes.Size = New System.Drawing.Size(619, 197)
        Me.DataGridViewBarcodes.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.ButtonAddNewBlePoint)
        Me.TabPage3.Controls.Add(Me.ButtonRemoveBlePoint)
        Me.TabPage3.Controls.Add(Me.ButtonEditBlePoint)
        Me.TabPage3.Controls.Add(Me.ButtonAddBlePont)
        Me.TabPage3.Controls.Add(Me.DataGridViewBlePoints)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(655, 266)
        Me.TabPage3.TabIndex = 4
        Me.TabPage3.Text = "BLE Points"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'ButtonAddNewBlePoint
        '
        Me.ButtonAddNewBlePoint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddNewBlePoint.Location = New System.Drawing.Point(179, 226)
        Me.ButtonAddNewBlePoint.Name = "ButtonAddNewBlePoint"
        Me.ButtonAddNewBlePoint.Size = New System.Drawing.Size(129, 23)
        Me.ButtonAddNewBlePoint.TabIndex = 4
        Me.ButtonAddNewBlePoint.Text = "Add new BLE Point"
        Me.ButtonAddNewBlePoint.UseVisualStyleBackColor = True
        '
        'ButtonRemoveBlePoint
        '
        Me.ButtonRemoveBlePoint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRemoveBlePoint.Location = New System.Drawing.Point(506, 226)
        Me.ButtonRemoveBlePoint.Name = "ButtonRemoveBlePoint"
        Me.ButtonRemoveBlePoint.Size = New System.Drawing.Size(129, 23)
        Me.ButtonRemoveBlePoint.TabIndex = 3
        Me.ButtonRemoveBlePoint.Text = "Remove BLE Point"
        Me.ButtonRemoveBlePoint.UseVisualStyleBackColor = True
        '
        'ButtonEditBlePoint
        '
        Me.ButtonEditBlePoint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonEditBlePoint.Location = New System.Drawing.Point(343, 226)
        Me.ButtonEditBlePoint.Name = "ButtonEditBlePoint"
        Me.ButtonEditBlePoint.Size = New System.Drawing.Size(129, 23)
        Me.ButtonEditBlePoint.TabIndex = 2
        Me.ButtonEditBlePoint.Text = "Edit BLE Point"
        Me.ButtonEditBlePoint.UseVisualStyleBackColor = True
        '
        'ButtonAddBlePont
        '
        Me.ButtonAddBlePont.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddBlePont.Location = New System.Drawing.Point(16, 226)
        Me.ButtonAddBlePont.Name = "ButtonAddBlePont"
        Me.ButtonAddBlePont.Size = New System.Drawing.Size(129, 23)
        Me.ButtonAddBlePont.TabIndex = 1
        Me.ButtonAddBlePont.Text = "Add BLE Pont"
        Me.ButtonAddBlePont.UseVisualStyleBackColor = True
        '
        'DataGridViewBlePoints
        '
        Me.DataGridViewBlePoints.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewBlePoints.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridViewBlePoints.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBlePoints.Location = New System.Drawing.Point(16, 15)
        Me.DataGridViewBlePoints.Name = "DataGridViewBlePoints"
        Me.DataGridViewBlePoints.Size = New System.Drawing.Size(619, 197)
        Me.DataGridViewBlePoints.TabIndex = 0
        '
        'RichTextBoxActivityName
        '
        Me.RichTextBoxActivityName.Location = New System.Drawing.Point(97, 18)
        Me.RichTextBoxActivityName.Multiline = False
        Me.RichTextBoxActivityName.Name = "RichTextBoxActivityName"
        Me.RichTextBoxActivityName.Size = New System.Drawing.Size(239, 20)
        Me.RichTextBoxActivityName.TabIndex = 10
        Me.RichTextBoxActivityName.Text = ""
        '
        'RichTextBoxComment
        '
        Me.RichTextBoxComment.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBoxComment.Location = New System.Drawing.Point(435, 18)
        Me.RichTextBoxComment.Multiline = False
        Me.RichTextBoxComment.Name = "RichTextBoxComment"
        Me.RichTextBoxComment.ReadOnly = True
        Me.RichTextBoxComment.Size = New System.Drawing.Size(239, 20)
        Me.RichTextBoxComment.TabIndex = 12
        Me.RichTextBoxComment.Text = ""
        '
        'FormActivityAlter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 396)
        Me.Controls.Add(Me.RichTextBoxComment)
        Me.Controls.Add(Me.RichTextBoxActivityName)
        Me.Controls.Add(Me.TabControlBlePonts)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.LabelComment)
        Me.Controls.Add(Me.LabelActivityName)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormActivityAlter"
        Me.Text = "Edit Activity"
        CType(Me.DataGridViewTransactions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlBlePonts.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DataGridViewTriggers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.DataGridViewBarcodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.DataGridViewBlePoints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelActivityName As System.Windows.Forms.Label
    Friend WithEvents LabelComment As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTransactions As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonAddTransaction As System.Windows.Forms.Button
    Friend WithEvents ButtonRemoveTransaction As System.Windows.Forms.Button
    Friend WithEvents ButtonEditTransaction As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents TabControlBlePonts As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewTriggers As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonAddTriger As System.Windows.Forms.Button
    Friend WithEvents ButtonRemoveTrigger As System.Windows.Forms.Button
    Friend WithEvents ButtonEditTrigger As System.Windows.Forms.Button
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ButtonRemoveBarcode As System.Windows.Forms.Button
    Friend WithEvents ButtonEditBarcode As System.Windows.Forms.Button
    Friend WithEvents ButtonAddBarcode As System.Windows.Forms.Button
    Friend WithEvents DataGridViewBarcodes As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ButtonRemoveBlePoint As System.Windows.Forms.Button
    Friend WithEvents ButtonEditBlePoint As System.Windows.Forms.Button
    Friend WithEvents ButtonAddBlePont As System.Windows.Forms.Button
    Friend WithEvents DataGridViewBlePoints As System.Windows.Forms.DataGridView
    Friend WithEvents ButtonAddNewTransaction As System.Windows.Forms.Button
    Friend WithEvents ButtonAddNewTrigger As System.Windows.Forms.Button
    Friend WithEvents ButtonAddNewBarcode As System.Windows.Forms.Button
    Friend WithEvents ButtonAddNewBlePoint As System.Windows.Forms.Button
    Friend WithEvents RichTextBoxActivityName As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBoxComment As System.Windows.Forms.RichTextBox
End Class
