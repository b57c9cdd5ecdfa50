' Edits one configuration parameter's name, value and comment, in one of two modes. Show fills the
' fields from a given parameter and offers Save, which writes the edited parameter through
' XmlObject and closes the form. ShowDialog offers OK instead, either loading a given parameter or
' starting a new one with placeholder text, and returns the edited object. The shared _cancelled
' flag stays True until OK or Save is clicked, and it decides whether ShowDialog returns the
' parameter or Nothing.
Imports System.Management.Automation
Public Class formConfigParameter

    '####################################################################################################
    '# Property
    '####################################################################################################
    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)

    '####################################################################################################
    '# Declaration
    '####################################################################################################
    Private _parameter As clsConfigParameter
    ''' <summary>
    ''' Stays True if the form is closed any other way, for example by the window's close box, so
    ''' ShowDialog then returns Nothing.
    ''' </summary>
    Private _cancelled As Boolean = True

    '####################################################################################################
    '# Method Show
    '####################################################################################################
    Overloads Sub Show(pConfPar As clsConfigParameter)
        _parameter = pConfPar
        textboxConfigParameterName.Text = _parameter.ParameterName
        textboxConfigParameterValue.Text = _parameter.ParameterValue
        RichTextBoxComment.Text = _parameter.Comment
        ButtonSave.Visible = True
        ButtonOK.Visible = False
        MyBase.Show()

    End Sub

    '####################################################################################################
    '# Événement click sur le bouton OK
    '####################################################################################################
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        ' The event is raised before the flag is cleared and the form closes, so handlers run
        ' while the dialog is still open.
        RaiseEvent ItemChanged(Me, EventArgs.Empty)
        _cancelled = False
        Me.Close()

    End Sub

    '####################################################################################################
    '# Événement click sur le bouton Save
    '####################################################################################################
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        ' Only this Save path trims the name; ShowDialog copies the name text as typed.
        _parameter.ParameterName = textboxConfigParameterName.Text.Trim
        _parameter.ParameterValue = textboxConfigParameterValue.Text
        _parameter.Comment = RichTextBoxComment.Text
        ' The parameter is persisted immediately, but the message below asks for a restart before
        ' the new value takes effect.
        XmlObject(Of clsConfigParameter).Save(_parameter)
        _cancelled = False
        MsgBox("To activate the new parameter restart scanTXM", vbExclamation, "Restart required")
        Me.Close()

    End Sub

    '########################################################################################################
    '# Méthode ShowDialog()
    '########################################################################################################
    Public Overloads Function ShowDialog(Optional pConfPar As clsConfigParameter = Nothing) As clsConfigParameter
        ' OK replaces Save in this mode, so nothing is persisted here and saving is left to the
        ' caller.
        ButtonSave.Visible = False
        ButtonOK.Visible = True
        If Not IsNothing(pConfPar) Then
            _parameter = pConfPar
            textboxConfigParameterName.Text = _parameter.ParameterName
            textboxConfigParameterValue.Text = _parameter.ParameterValue
            RichTextBoxComment.Text = _parameter.Comment
        Else
            ' If the user leaves the placeholder text in the name box, OK returns that text as the
            ' name.
            _parameter = New clsConfigParameter
            textboxConfigParameterName.Text = "Please enter the Config Parameter Name."
            textboxConfigParameterValue.Text = ""
            RichTextBoxComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy") & " " & Environment.UserName
        End If
        ' Blocks until the form closes; the text boxes are read afterwards to build the result.
        MyBase.ShowDialog()

        ' When a parameter was passed in, that same object is modified in place and returned.
        If Not IsNothing(_parameter) And Not _cancelled Then
            _parameter.ParameterName = textboxConfigParameterName.Text
            _parameter.ParameterValue = textboxConfigParameterValue.Text
            _parameter.Comment = RichTextBoxComment.Text
            Return _parameter
        Else
            Return Nothing
        End If
    End Function


End Class
