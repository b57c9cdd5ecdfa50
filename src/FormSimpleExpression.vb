''' <summary>
''' Collects length limits and character-class choices, checks them, and passes them to
''' ScanTX.RegExCreator.GetAlphaNumeric. The overloaded ShowDialog returns that result, or an empty
''' string whenever the form closes without a successful Generate.
''' </summary>
Public Class FormSimpleExpression

    ''' <summary>
    ''' Starts True so that closing by Cancel or the window frame counts as cancelled; only a valid
    ''' Generate clears it.
    ''' </summary>
    Private _canceled As Boolean = True
    Private returnRegularExpression As String = ""

    Public Overloads Function ShowDialog() As String
        MyBase.ShowDialog()
        If Not _canceled Then
            Return returnRegularExpression
        Else
            Return ""
        End If
    End Function

    Private Sub ButtonGenerate_Click(sender As Object, e As EventArgs) Handles ButtonGenerate.Click
        Dim iSmallerValue As Integer
        Dim iLargerValue As Integer
        If Not Integer.TryParse(TextBoxMinimumLength.Text, iSmallerValue) Or Not Integer.TryParse(TextBoxMaximumLength.Text, iLargerValue) Then
            MsgBox("Please enter valid limits.")
            Return
        End If
        ' Equal limits pass, e.g. 4 and 4, but 5 and 3 are rejected.
        If iSmallerValue > iLargerValue Then
            MsgBox("Minimum length has to be equal or less than the maximum length.")
            Return
        End If
        returnRegularExpression = ScanTX.RegExCreator.GetAlphaNumeric(iSmallerValue, iLargerValue, CheckBoxDigits.Checked, CheckBoxUpperCaseLetters.Checked, CheckBoxLowercaseLetters.Checked)
        _canceled = False
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub
End Class
