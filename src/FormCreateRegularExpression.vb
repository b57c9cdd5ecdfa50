''' <summary>
''' Lets the user edit a regular expression that starts from a given default, returning the edited
''' text only if OK was pressed and the default otherwise. Two helper dialogs can each supply a
''' replacement text. The _canceled flag starts True and only the OK button clears it, so closing
''' the form any other way counts as a cancel.
''' </summary>
Public Class FormCreateRegularExpression
    Private _canceled As Boolean = True

    Public Function ShowDialog(ByVal pDefaultString As String) As String
        TextBoxRegularExpression.Text = pDefaultString

        ' Blocks until the form closes, while the text box keeps its contents so they can still be
        ' read below.
        MyBase.ShowDialog()

        If Not _canceled Then
            Return TextBoxRegularExpression.Text
        End If

        Return pDefaultString
    End Function

    Private Sub ButtonSimpleRegularExpression_Click(sender As Object, e As EventArgs) Handles ButtonSimpleRegularExpression.Click
        Dim lFormSimpleExpression As New FormSimpleExpression
        Dim lExpression As String

        lExpression = lFormSimpleExpression.ShowDialog
        ' An empty result from the helper dialog means nothing was chosen, so the current text is
        ' left as it is.
        If lExpression <> "" Then
            TextBoxRegularExpression.Text = lExpression
        End If

    End Sub

    Private Sub ButtonComplexRegularExpression_Click(sender As Object, e As EventArgs) Handles ButtonComplexRegularExpression.Click
        Dim lFormComplexExpression As New FormComplexExpression
        Dim lExpression As String

        lExpression = lFormComplexExpression.ShowDialog
        If lExpression <> "" Then
            TextBoxRegularExpression.Text = lExpression
        End If

    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        _canceled = False
        Me.Close()
    End Sub
End Class
