<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPowerShellScriptAlter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPowerShellScriptAlter))
        Me.LabelPowerShellScriptName = New System.Windows.Forms.Label()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonTest = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.LabelComment = New System.Windows.Forms.Label()
        Me.ButtonPathToPowerShellScript = New System.Windows.Forms.Button()
        Me.ButtonPathToOutputFile = New System.Windows.Forms.Button()
        Me.RichTextBoxPowerShellScriptName = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxPathToPowerShellScript = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxPathToOutputFile = New System.Windows.Forms.RichTextBox()
        Me.RichTextBoxPowerShellScript = New System.Windows.Forms.RichTextBox()
        Me.ButtonSaveAs = New System.Windows.Forms.Button()
        Me.RichTextBoxComment = New System.Windows.Forms.RichTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBoxScriptType = New System.Windows.Forms.ComboBox()
        Me.ComboBoxMemoryParameter = New System.Windows.Forms.ComboBox()
        Me.TextBoxValueMemory = New System.Windows.Forms.TextBox()
        Me.LabelMemoryParameter = New System.Windows.Forms.Label()
        Me.LabelMemoryValue = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelPowerShellScriptName
        '
        resources.ApplyResources(Me.LabelPowerShellScriptName, "LabelPowerShellScriptName")
        Me.LabelPowerShellScriptName.Name = "LabelPowerShellScriptName"
        '
        'ButtonCancel
        '
        resources.ApplyResources(Me.ButtonCancel, "ButtonCancel")
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonTest
        '
        resources.ApplyResources(Me.ButtonTest, "ButtonTest")
        Me.ButtonTest.Name = "ButtonTest"
        Me.ButtonTest.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        resources.ApplyResources(Me.ButtonSave, "ButtonSave")
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'LabelComment
        '
        resources.ApplyResources(Me.LabelComment, "LabelComment")
        Me.LabelComment.Name = "LabelComment"
        '
        'ButtonPathToPowerShellScript
        '
        resources.ApplyResources(Me.ButtonPathToPowerShellScript, "ButtonPathToPowerShellScript")
        Me.ButtonPathToPowerShellScript.Name = "ButtonPathToPowerShellScript"
        Me.ButtonPathToPowerShellScript.UseVisualStyleBackColor = True
        '
        'ButtonPathToOutputFile
        '
        resources.ApplyResources(Me.ButtonPathToOutputFile, "ButtonPathToOutputFile")
        Me.ButtonPathToOutputFile.Name = "ButtonPathToOutputFile"
        Me.ButtonPathToOutputFile.UseVisualStyleBackColor = True
        '
        'RichTextBoxPowerShellScriptName
        '
        resources.ApplyResources(Me.RichTextBoxPowerShellScriptName, "RichTextBoxPowerShellScriptName")
        Me.RichTextBoxPowerShellScriptName.Name = "RichTextBoxPowerShellScriptName"
        '
        'RichTextBoxPathToPowerShellScript
        '
        resources.ApplyResources(Me.RichTextBoxPathToPowerShellScript, "RichTextBoxPathToPowerShellScript")
        Me.RichTextBoxPathToPowerShellScript.Name = "RichTextBoxPathToPowerShellScript"
        '
        'RichTextBoxPathToOutputFile
        '
        resources.ApplyResources(Me.RichTextBoxPathToOutputFile, "RichTextBoxPathToOutputFile")
        Me.RichTextBoxPathToOutputFile.Name = "RichTextBoxPathToOutputFile"
        '
        'RichTextBoxPowerShellScript
        '
        resources.ApplyResources(Me.RichTextBoxPowerShellScript, "RichTextBoxPowerShellScript")
        Me.RichTextBoxPowerShellScript.Name = "RichTextBoxPowerShellScript"
        '
        'ButtonSaveAs
        '
        resources.ApplyResources(Me.ButtonSaveAs, "ButtonSaveAs")
        Me.ButtonSaveAs.Name = "ButtonSaveAs"
        Me.ButtonSaveAs.UseVisualStyleBackColor = True
        '
        'RichTextBoxComment
        '
        resources.ApplyResources(Me.RichTextBoxComment, "RichTextBoxComment")
        Me.RichTextBoxComment.Name = "RichTextBoxComment"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'ComboBoxScriptType
        '
        Me.ComboBoxScriptType.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBoxScriptType, "ComboBoxScriptType")
        Me.ComboBoxScriptType.Name = "ComboBoxScriptType"
        '
        'ComboBoxMemoryParameter
        '
        Me.ComboBoxMemoryParameter.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBoxMemoryParameter, "ComboBoxMemoryParameter")
        Me.ComboBoxMemoryParameter.Name = "ComboBoxMemoryParameter"
        '
        'TextBoxValueMemory
        '
        resources.ApplyResources(Me.TextBoxValueMemory, "TextBoxValueMemory")
        Me.TextBoxValueMemory.Name = "TextBoxValueMemory"
        '
        'LabelMemoryParameter
        '
        resources.ApplyResources(Me.LabelMemoryParameter, "LabelMemoryParameter")
        Me.LabelMemoryParameter.Name = "LabelMemoryParameter"
        '
        'LabelMemoryValue
        '
        resources.ApplyResources(Me.LabelMemoryValue, "LabelMemoryValue")
        Me.LabelMemoryValue.Name = "LabelMemoryValue"
        '
        'FormPowerShellScriptAlter
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LabelMemoryValue)
        Me.Controls.Add(Me.LabelMemoryParameter)
        Me.Controls.Add(Me.TextBoxValueMemory)
        Me.Controls.Add(Me.ComboBoxMemoryParameter)
        Me.Controls.Add(Me.ComboBoxScriptType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RichTextBoxComment)
        Me.Controls.Add(Me.ButtonSaveAs)
        Me.Controls.Add(Me.RichTextBoxPowerShellScript)
        Me.Controls.Add(Me.RichTextBoxPathToOutputFile)
        Me.Controls.Add(Me.RichTextBoxPathToPowerShellScript)
        Me.Controls.Add(Me.RichTextBoxPowerShellScriptName)
        Me.Controls.Add(Me.ButtonPathToOutputFile)
        Me.Controls.Add(Me.ButtonPathToPowerShellScript)
        Me.Controls.Add(Me.LabelComment)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonTest)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.LabelPowerShellScriptName)
        Me.Name = "FormPowerShellScriptAlter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LabelPowerShellScriptName As Label
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonTest As Button
    Friend WithEvents ButtonSave As Button
    Friend WithEvents LabelComment As Label
    Friend WithEvents ButtonPathToPowerShellScript As Button
    Friend WithEvents ButtonPathToOutputFile As Button
    Friend WithEvents RichTextBoxPowerShellScriptName As RichTextBox
    Friend WithEvents RichTextBoxPathToPowerShellScript As RichTextBox
    Friend WithEvents RichTextBoxPathToOutputFile As RichTextBox
    Friend WithEvents RichTextBoxPowerShellScript As RichTextBox
    Friend WithEvents ButtonSaveAs As Button
    Friend WithEvents RichTextBoxComment As RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxScriptType As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxMemoryParameter As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxValueMemory As System.Windows.Forms.TextBox
    Friend WithEvents LabelMemoryParameter As System.Windows.Forms.Label
    Friend WithEvents LabelMemoryValue As System.Windows.Forms.Label
End Class
