<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.ButtonShowScanners = New System.Windows.Forms.Button()
        Me.ButtonLoad = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonNewScanner = New System.Windows.Forms.Button()
        Me.ButtonSelectScanner = New System.Windows.Forms.Button()
        Me.ButtonCreateScanner = New System.Windows.Forms.Button()
        Me.ButtonAddSomeText = New System.Windows.Forms.Button()
        Me.ButtonSelectTransaction = New System.Windows.Forms.Button()
        Me.ButtonShowTransactions = New System.Windows.Forms.Button()
        Me.ButtonAlterScanner = New System.Windows.Forms.Button()
        Me.ButtonAlterTransaction = New System.Windows.Forms.Button()
        Me.ButtonAlterActivity = New System.Windows.Forms.Button()
        Me.ButtonShowActivities = New System.Windows.Forms.Button()
        Me.ButtonSelectActivity = New System.Windows.Forms.Button()
        Me.ButtonRegExScanner = New System.Windows.Forms.Button()
        Me.ButtonShowSapConfigs = New System.Windows.Forms.Button()
        Me.ButtonAlterSapConfig = New System.Windows.Forms.Button()
        Me.ButtonAlterBatchInput = New System.Windows.Forms.Button()
        Me.ButtonShowBatchInputs = New System.Windows.Forms.Button()
        Me.ButtonTestInput = New System.Windows.Forms.Button()
        Me.ButtonStartSoapSever = New System.Windows.Forms.Button()
        Me.ButtonStopSoapServer = New System.Windows.Forms.Button()
        Me.ButtonGuiScriptingTest = New System.Windows.Forms.Button()
        Me.ButtonCreateTestGuiScript = New System.Windows.Forms.Button()
        Me.ButtonAlterGuiScripting = New System.Windows.Forms.Button()
        Me.ButtonShowGuiScripting = New System.Windows.Forms.Button()
        Me.ButtonSelectGuiScripting = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ButtonShowScanners
        '
        Me.ButtonShowScanners.Location = New System.Drawing.Point(12, 12)
        Me.ButtonShowScanners.Name = "ButtonShowScanners"
        Me.ButtonShowScanners.Size = New System.Drawing.Size(117, 23)
        Me.ButtonShowScanners.TabIndex = 0
        Me.ButtonShowScanners.Text = "Show Scanners"
        Me.ButtonShowScanners.UseVisualStyleBackColor = True
        '
        'ButtonLoad
        '
        Me.ButtonLoad.Location = New System.Drawing.Point(167, 186)
        Me.ButtonLoad.Name = "ButtonLoad"
        Me.ButtonLoad.Size = New System.Drawing.Size(75, 23)
        Me.ButtonLoad.TabIndex = 1
        Me.ButtonLoad.Text = "Load"
        Me.ButtonLoad.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(248, 186)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 2
        Me.ButtonSave.Text = "Save"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonNewScanner
        '
        Me.ButtonNewScanner.Location = New System.Drawing.Point(167, 215)
        Me.ButtonNewScanner.Name = "ButtonNewScanner"
        Me.ButtonNewScanner.Size = New System.Drawing.Size(156, 23)
        Me.ButtonNewScanner.TabIndex = 4
        Me.ButtonNewScanner.Text = "New Scanner"
        Me.ButtonNewScanner.UseVisualStyleBackColor = True
        '
        'ButtonSelectScanner
        '
        Me.ButtonSelectScanner.Location = New System.Drawing.Point(12, 41)
        Me.ButtonSelectScanner.Name = "ButtonSelectScanner"
        Me.ButtonSelectScanner.Size = New System.Drawing.Size(117, 23)
        Me.ButtonSelectScanner.TabIndex = 5
        Me.ButtonSelectScanner.Text = "Select Scanner"
        Me.ButtonSelectScanner.UseVisualStyleBackColor = True
        '
        'ButtonCreateScanner
        '
        Me.ButtonCreateScanner.Location = New System.Drawing.Point(12, 186)
        Me.ButtonCreateScanner.Name = "ButtonCreateScanner"
        Me.ButtonCreateScanner.Size = New System.Drawing.Size(149, 23)
        Me.ButtonCreateScanner.TabIndex = 6
        Me.ButtonCreateScanner.Text = "Create Scanner"
        Me.ButtonCreateScanner.UseVisualStyleBackColor = True
        '
        'ButtonAddSomeText
        '
        Me.ButtonAddSomeText.Location = New System.Drawing.Point(12, 215)
        Me.ButtonAddSomeText.Name = "ButtonAddSomeText"
        Me.ButtonAddSomeText.Size = New System.Drawing.Size(149, 23)
        Me.ButtonAddSomeText.TabIndex = 7
        Me.ButtonAddSomeText.Text = "add some text"
        Me.ButtonAddSomeText.UseVisualStyleBackColor = True
        '
        'ButtonSelectTransaction
        '
        Me.ButtonSelectTransaction.Location = New System.Drawing.Point(135, 41)
        Me.ButtonSelectTransaction.Name = "ButtonSelectTransaction"
        Me.ButtonSelectTransaction.Size = New System.Drawing.Size(117, 23)
        Me.ButtonSelectTransaction.TabIndex = 9
        Me.ButtonSelectTransaction.Text = "Select Transaction"
        Me.ButtonSelectTransaction.UseVisualStyleBackColor = True
        '
        'ButtonShowTransactions
        '
        Me.ButtonShowTransactions.Location = New System.Drawing.Point(135, 12)
        Me.ButtonShowTransactions.Name = "ButtonShowTransactions"
        Me.ButtonShowTransactions.Size = New System.Drawing.Size(117, 23)
        Me.ButtonShowTransactions.TabIndex = 10
        Me.ButtonShowTransactions.Text = "Show Transactions"
        Me.ButtonShowTransactions.UseVisualStyleBackColor = True
        '
        'ButtonAlterScanner
        '
        Me.ButtonAlterScanner.Location = New System.Drawing.Point(12, 70)
        Me.ButtonAlterScanner.Name = "ButtonAlterScanner"
        Me.ButtonAlterScanner.Size = New System.Drawing.Size(117, 23)
        Me.ButtonAlterScanner.TabIndex = 11
        Me.ButtonAlterScanner.Text = "Alter Scanner"
        Me.ButtonAlterScanner.UseVisualStyleBackColor = True
        '
        'ButtonAlterTransaction
        '
        Me.ButtonAlterTransaction.Location = New System.Drawing.Point(135, 70)
        Me.ButtonAlterTransaction.Name = "ButtonAlterTransaction"
        Me.ButtonAlterTransaction.Size = New System.Drawing.Size(117, 23)
        Me.ButtonAlterTransaction.TabIndex = 12
        Me.ButtonAlterTransaction.Text = "Alter Transaction"
        Me.ButtonAlterTransaction.UseVisualStyleBackColor = True
        '
        'ButtonAlterActivity
        '
        Me.ButtonAlterActivity.Location = New System.Drawing.Point(258, 70)
        Me.ButtonAlterActivity.Name = "ButtonAlterActivity"
        Me.ButtonAlterActivity.Size = New System.Drawing.Size(117, 23)
        Me.ButtonAlterActivity.TabIndex = 15
        Me.ButtonAlterActivity.Text = "Alter Activity"
        Me.ButtonAlterActivity.UseVisualStyleBackColor = True
        '
        'ButtonShowActivities
        '
        Me.ButtonShowActivities.Location = New System.Drawing.Point(258, 12)
        Me.ButtonShowActivities.Name = "ButtonShowActivities"
        Me.ButtonShowActivities.Size = New System.Drawing.Size(117, 23)
        Me.ButtonShowActivities.TabIndex = 14
        Me.ButtonShowActivities.Text = "Show Activities"
        Me.ButtonShowActivities.UseVisualStyleBackColor = True
        '
        'ButtonSelectActivity
        '
        Me.ButtonSelectActivity.Location = New System.Drawing.Point(258, 41)
        Me.ButtonSelectActivity.Name = "ButtonSelectActivity"
        Me.ButtonSelectActivity.Size = New System.Drawing.Size(117, 23)
        Me.ButtonSelectActivity.TabIndex = 13
        Me.ButtonSelectActivity.Text = "Select Activity"
        Me.ButtonSelectActivity.UseVisualStyleBackColor = True
        '
        'ButtonRegExScanner
        '
        Me.ButtonRegExScanner.Location = New System.Drawing.Point(12, 99)
        Me.ButtonRegExScanner.Name = "ButtonRegExScanner"
        Me.ButtonRegExScanner.Size = New System.Drawing.Size(117, 23)
        Me.ButtonRegExScanner.TabIndex = 16
        Me.ButtonRegExScanner.Text = "RegEx Scanner"
        Me.ButtonRegExScanner.UseVisualStyleBackColor = True
        '
        'ButtonShowSapConfigs
        '
        Me.ButtonShowSapConfigs.Location = New System.Drawing.Point(258, 99)
        Me.ButtonShowSapConfigs.Name = "ButtonShowSapConfigs"
        Me.ButtonShowSapConfigs.Size = New System.Drawing.Size(117, 23)
        Me.ButtonShowSapConfigs.TabIndex = 17
        Me.ButtonShowSapConfigs.Text = "Show SapConfigs"
        Me.ButtonShowSapConfigs.UseVisualStyleBackColor = True
        '
        'ButtonAlterSapConfig
        '
        Me.ButtonAlterSapConfig.Location = New System.Drawing.Point(258, 128)
        Me.ButtonAlterSapConfig.Name = "ButtonAlterSapConfig"
        Me.ButtonAlterSapConfig.Size = New System.Drawing.Size(117, 23)
        Me.ButtonAlterSapConfig.TabIndex = 18
        Me.ButtonAlterSapConfig.Text = "Alter SapConfig"
        Me.ButtonAlterSapConfig.UseVisualStyleBackColor = True
        '
        'ButtonAlterBatchInput
        '
        Me.ButtonAlterBatchInput.Location = New System.Drawing.Point(135, 128)
        Me.ButtonAlterBatchInput.Name = "ButtonAlterBatchInput"
        Me.ButtonAlterBatchInput.Size = New System.Drawing.Size(117, 23)
        Me.ButtonAlterBatchInput.TabIndex = 19
        Me.ButtonAlterBatchInput.Text = "Alter BatchInput"
        Me.ButtonAlterBatchInput.UseVisualStyleBackColor = True
        '
        'ButtonShowBatchInputs
        '
        Me.ButtonShowBatchInputs.Location = New System.Drawing.Point(135, 99)
        Me.ButtonShowBatchInputs.Name = "ButtonShowBatchInputs"
        Me.ButtonShowBatchInputs.Size = New System.Drawing.Size(117, 23)
        Me.ButtonShowBatchInputs.TabIndex = 20
        Me.ButtonShowBatchInputs.Text = "Show BatchInputs"
        Me.ButtonShowBatchInputs.UseVisualStyleBackColor = True
        '
        'ButtonTestInput
        '
        Me.ButtonTestInput.Location = New System.Drawing.Point(12, 157)
        Me.ButtonTestInput.Name = "ButtonTestInput"
        Me.ButtonTestInput.Size = New System.Drawing.Size(149, 23)
        Me.ButtonTestInput.TabIndex = 21
        Me.ButtonTestInput.Text = "Test Input"
        Me.ButtonTestInput.UseVisualStyleBackColor = True
        '
        'ButtonStartSoapSever
        '
        Me.ButtonStartSoapSever.Location = New System.Drawing.Point(381, 99)
        Me.ButtonStartSoapSever.Name = "ButtonStartSoapSever"
        Me.ButtonStartSoapSever.Size = New System.Drawing.Size(117, 23)
        Me.ButtonStartSoapSever.TabIndex = 22
        Me.ButtonStartSoapSever.Text = "Start SoapSever"
        Me.ButtonStartSoapSever.UseVisualStyleBackColor = True
        '
        'ButtonStopSoapServer
        '
        Me.ButtonStopSoapServer.Location = New System.Drawing.Point(381, 128)
        Me.ButtonStopSoapServer.Name = "ButtonStopSoapServer"
        Me.ButtonStopSoapServer.Size = New System.Drawing.Size(117, 23)
        Me.ButtonStopSoapServer.TabIndex = 23
        Me.ButtonStopSoapServer.Text = "Stop SoapServer"
        Me.ButtonStopSoapServer.UseVisualStyleBackColor = True
        '
        'ButtonGuiScriptingTest
        '
        Me.ButtonGuiScriptingTest.Location = New System.Drawing.Point(381, 186)
        Me.ButtonGuiScriptingTest.Name = "ButtonGuiScriptingTest"
        Me.ButtonGuiScriptingTest.Size = New System.Drawing.Size(117, 23)
        Me.ButtonGuiScriptingTest.TabIndex = 24
        Me.ButtonGuiScriptingTest.Text = "GuiScripting Test"
        Me.ButtonGuiScriptingTest.UseVisualStyleBackColor = True
        '
        'ButtonCreateTestGuiScript
        '
        Me.ButtonCreateTestGuiScript.Location = New System.Drawing.Point(381, 215)
        Me.ButtonCreateTestGuiScript.Name = "ButtonCreateTestGuiScript"
        Me.ButtonCreateTestGuiScript.Size = New System.Drawing.Size(117, 23)
        Me.ButtonCreateTestGuiScript.TabIndex = 25
        Me.ButtonCreateTestGuiScript.Text = "Create test GuiScript"
        Me.ButtonCreateTestGuiScript.UseVisualStyleBackColor = True
        '
        'ButtonAlterGuiScripting
        '
        Me.ButtonAlterGuiScripting.Location = New System.Drawing.Point(381, 70)
        Me.ButtonAlterGuiScripting.Name = "ButtonAlterGuiScripting"
        Me.ButtonAlterGuiScripting.Size = New System.Drawing.Size(117, 23)
        Me.ButtonAlterGuiScripting.TabIndex = 28
        Me.ButtonAlterGuiScripting.Text = "Alter GuiScripting"
        Me.ButtonAlterGuiScripting.UseVisualStyleBackColor = True
        '
        'ButtonShowGuiScripting
        '
        Me.ButtonShowGuiScripting.Location = New System.Drawing.Point(381, 12)
        Me.ButtonShowGuiScripting.Name = "ButtonShowGuiScripting"
        Me.ButtonShowGuiScripting.Size = New System.Drawing.Size(117, 23)
        Me.ButtonShowGuiScripting.TabIndex = 27
        Me.ButtonShowGuiScripting.Text = "Show GuiScripting"
        Me.ButtonShowGuiScripting.UseVisualStyleBackColor = True
        '
        'ButtonSelectGuiScripting
        '
        Me.ButtonSelectGuiScripting.Location = New System.Drawing.Point(381, 41)
        Me.ButtonSelectGuiScripting.Name = "ButtonSelectGuiScripting"
        Me.ButtonSelectGuiScripting.Size = New System.Drawing.Size(117, 23)
        Me.ButtonSelectGuiScripting.TabIndex = 26
        Me.ButtonSelectGuiScripting.Text = "Select GuiScripting"
        Me.ButtonSelectGuiScripting.UseVisualStyleBackColor = True
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 246)
        Me.Controls.Add(Me.ButtonAlterGuiScripting)
        Me.Controls.Add(Me.ButtonShowGuiScripting)
        Me.Controls.Add(Me.ButtonSelectGuiScripting)
        Me.Controls.Add(Me.ButtonCreateTestGuiScript)
        Me.Controls.Add(Me.ButtonGuiScriptingTest)
        Me.Controls.Add(Me.ButtonStopSoapServer)
        Me.Controls.Add(Me.ButtonStartSoapSever)
        Me.Controls.Add(Me.ButtonTestInput)
        Me.Controls.Add(Me.ButtonShowBatchInputs)
        Me.Controls.Add(Me.ButtonAlterBatchInput)
        Me.Controls.Add(Me.ButtonAlterSapConfig)
        Me.Controls.Add(Me.ButtonShowSapConfigs)
        Me.Controls.Add(Me.ButtonRegExScanner)
        Me.Controls.Add(Me.ButtonAlterActivity)
        Me.Controls.Add(Me.ButtonShowActivities)
        Me.Controls.Add(Me.ButtonSelectActivity)
        Me.Controls.Add(Me.ButtonAlterTransaction)
        Me.Controls.Add(Me.ButtonAlterScanner)
        Me.Controls.Add(Me.ButtonShowTransactions)
        Me.Controls.Add(Me.ButtonSelectTransaction)
        Me.Controls.Add(Me.ButtonAddSomeText)
        Me.Controls.Add(Me.ButtonCreateScanner)
        Me.Controls.Add(Me.ButtonSelectScanner)
        Me.Controls.Add(Me.ButtonNewScanner)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonLoad)
        Me.Controls.Add(Me.ButtonShowScanners)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormMain"
        Me.Text = "Main"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ButtonShowScanners As Button
    Friend WithEvents ButtonLoad As Button
    Friend WithEvents ButtonSave As Button
    Friend WithEvents ButtonNewScanner As Button
    Friend WithEvents ButtonSelectScanner As Button
    Friend WithEvents ButtonCreateScanner As Button
    Friend WithEvents ButtonAddSomeText As Button
    Friend WithEvents ButtonSelectTransaction As Button
    Friend WithEvents ButtonShowTransactions As Button
    Friend WithEvents ButtonAlterScanner As Button
    Friend WithEvents ButtonAlterTransaction As Button
    Friend WithEvents ButtonAlterActivity As Button
    Friend WithEvents ButtonShowActivities As Button
    Friend WithEvents ButtonSelectActivity As Button
    Friend WithEvents ButtonRegExScanner As Button
    Friend WithEvents ButtonShowSapConfigs As Button
    Friend WithEvents ButtonAlterSapConfig As Button
    Friend WithEvents ButtonAlterBatchInput As Button
    Friend WithEvents ButtonShowBatchInputs As Button
    Friend WithEvents ButtonTestInput As Button
    Friend WithEvents ButtonStartSoapSever As Button
    Friend WithEvents ButtonStopSoapServer As Button
    Friend WithEvents ButtonGuiScriptingTest As Button
    Friend WithEvents ButtonCreateTestGuiScript As Button
    Friend WithEvents ButtonAlterGuiScripting As Button
    Friend WithEvents ButtonShowGuiScripting As Button
    Friend WithEvents ButtonSelectGuiScripting As Button
End Class
