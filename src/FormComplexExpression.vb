''' <summary>
''' Builds a regular expression from a part that RegExCreator.GetRegExStringFromLimits makes from
''' two integer limits, optionally framed by alphanumeric parts before and after it, and hands the
''' result back from a modal dialog. ShowDialog blocks until the form closes and returns the stored
''' expression only if the generate handler cleared the canceled flag first. Every checkbox and
''' length textbox change goes to CalculateValidLengths, which refreshes a label showing the total
''' length range.
''' </summary>
Public Class FormComplexExpression
    ''' <summary>
    ''' Starts True so that any way of closing the form other than a successful generate counts as a
    ''' cancel.
    ''' </summary>
    Dim _canceled As Boolean = True
    Dim returnRegularExpression As String = ""

    ''' <summary>
    ''' Shadows the form's ShowDialog so callers get a string rather than a DialogResult, and an
    ''' empty string means canceled.
    ''' </summary>
    Public Shadows Function ShowDialog() As String
        MyBase.ShowDialog()
        If Not _canceled Then
            Return returnRegularExpression
        Else
            Return ""
        End If
    End Function

    Private Sub CheckBoxAddSimpleBefore_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxAddSimpleBefore.CheckedChanged
        GroupBoxSimpleRegularExpressionBefore.Enabled = CheckBoxAddSimpleBefore.Checked
        CalculateValidLengths()
    End Sub

    Private Sub CheckBoxAddSimpleAfter_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxAddSimpleAfter.CheckedChanged
        GroupBoxSimpleRegularExpressionAfter.Enabled = CheckBoxAddSimpleAfter.Checked
        CalculateValidLengths()
    End Sub

    Private Sub ButtonGenerateComplex_Click(sender As System.Object, e As System.EventArgs) Handles ButtonGenerateComplex.Click
        'simple expression
        Dim simpleExpressionBefore As String = ""
        Dim simpleExpressionAfter As String = ""

        'complex expression
        Dim complexExpression As String
        Dim lowerLimit As Integer
        Dim upperLimit As Integer

        If CheckBoxAddSimpleBefore.Checked Then
            'get the simple expression before complex
            Dim minimumLength As Integer
            Dim maximumLength As Integer

            ' Both TryParse calls run because And does not short-circuit. If either fails, or the
            ' bounds are reversed, the handler shows a message and exits with the form still open
            ' and the canceled flag unchanged.
            If Integer.TryParse(TextBoxMinimumLengthBefore.Text, minimumLength) And (Integer.TryParse(TextBoxMaximumLengthBefore.Text, maximumLength)) Then
                If minimumLength <= maximumLength Then
                    simpleExpressionBefore = RegExCreator.GetAlphaNumeric(minimumLength, maximumLength, CheckBoxDigitsBefore.Checked, CheckBoxUpperCaseLettersBefore.Checked, CheckBoxLowercaseLettersBefore.Checked)
                Else
                    MsgBox("The minimum length to be equal or less than the maximum length in the before simple expression.")
                    Exit Sub
                End If
            Else
                MsgBox("Please enter valid limits for the before simple regular expression.")
                Exit Sub
            End If
        End If

        If CheckBoxAddSimpleAfter.Checked Then
            'get the simple expression after complex
            Dim minimumLength As Integer
            Dim maximumLength As Integer

            If Integer.TryParse(TextBoxMinimumLengthAfter.Text, minimumLength) And (Integer.TryParse(TextBoxMaximumLengthAfter.Text, maximumLength)) Then
                If minimumLength <= maximumLength Then
                    simpleExpressionAfter = RegExCreator.GetAlphaNumeric(minimumLength, maximumLength, CheckBoxDigitsAfter.Checked, CheckBoxUppercaseLettersAfter.Checked, CheckBoxLowercaseLettersAfter.Checked)
                Else
                    MsgBox("The minimum length to be equal or less than the maximum length in the after simple expression.")
                    Exit Sub
                End If
            Else
                MsgBox("Please enter valid limits for the after simple regular expression.")
                Exit Sub
            End If
        End If

        'get the complex expression
        If (Not Integer.TryParse(TextBoxComplexLowerLimit.Text, lowerLimit)) Or (Not Integer.TryParse(TextBoxComplexUpperLimit.Text, upperLimit)) Then
            MsgBox("Please enter valid limits for the complex regular expression.")
            Exit Sub
        Else
            complexExpression = RegExCreator.GetRegExStringFromLimits(lowerLimit, upperLimit)
        End If

        ' If neither simple part is checked, this block is skipped and RegExCreator's complex
        ' expression is returned exactly as it was produced.
        If CheckBoxAddSimpleAfter.Checked = True Or CheckBoxAddSimpleBefore.Checked = True Then
            'combine the simple expression before, complex expression, and simple expression after
            If Not simpleExpressionBefore = "" Then
                ' Each part is stripped of every ^ and $ and wrapped in a group. This stops the
                ' parts' own anchors from pinning the match in the middle of the combined pattern.
                simpleExpressionBefore = "(" & simpleExpressionBefore.Replace("$", "").Replace("^", "") & ")"
            End If
            If Not simpleExpressionAfter = "" Then
                simpleExpressionAfter = "(" & simpleExpressionAfter.Replace("$", "").Replace("^", "") & ")"
            End If
            complexExpression = "(" & complexExpression.Replace("$", "").Replace("^", "") & ")"
            ' A single pair of anchors goes around the whole sequence. For example, a before part
            ' "^[0-9]{1,2}$" and a complex part "^X$" become "^([0-9]{1,2})(X)$".
            complexExpression = "^" & simpleExpressionBefore & complexExpression & simpleExpressionAfter & "$"

        End If

        ' The flag is cleared before Close so that ShowDialog, which resumes once the form closes,
        ' returns the expression.
        _canceled = False
        returnRegularExpression = complexExpression
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds the checked simple parts' bounds to a fixed base of 3 for the complex part. For
    ''' example, before 2–4 and after 1–1 give 6 and 8, shown as "6-8". Integer.Parse throws on an
    ''' empty or non-numeric textbox, and the empty Catch then leaves the label showing its previous
    ''' text.
    ''' </summary>
    Private Sub CalculateValidLengths()
        Try
            Dim complexMinLength As Integer = 3
            Dim simpleLengthsLow As Integer = 0
            Dim simpleLengthsHigh As Integer = 0
            Dim minLengthInt As Integer
            Dim maxLengthInt As Integer

            'check if either is included then parse length
            If CheckBoxAddSimpleBefore.Checked Then
                simpleLengthsLow = simpleLengthsLow + Integer.Parse(TextBoxMinimumLengthBefore.Text)
                simpleLengthsHigh = simpleLengthsHigh + Integer.Parse(TextBoxMaximumLengthBefore.Text)
            End If

            If CheckBoxAddSimpleAfter.Checked Then
                simpleLengthsLow = simpleLengthsLow + Integer.Parse(TextBoxMinimumLengthAfter.Text)
                simpleLengthsHigh = simpleLengthsHigh + Integer.Parse(TextBoxMaximumLengthAfter.Text)
            End If

            minLengthInt = complexMinLength + simpleLengthsLow
            maxLengthInt = complexMinLength + simpleLengthsHigh

            'error if minimum is bigger than maximum
            If minLengthInt > maxLengthInt Then
                ' Reached when the entered minimum sums exceed the maximum sums, such as before
                ' 5–2 with after unchecked.
                LabelValidLengthsDisplay.Text = "Invalid input (min. length > max. length)"
            ElseIf minLengthInt = maxLengthInt Then
                LabelValidLengthsDisplay.Text = minLengthInt.ToString()
            Else
                LabelValidLengthsDisplay.Text = minLengthInt.ToString() & "-" & maxLengthInt.ToString()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each length textbox recalculates on every keystroke, so partial input that does not parse
    ''' simply leaves the label unchanged.
    ''' </summary>
    Private Sub TextBoxMinimumLengthBefore_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxMinimumLengthBefore.TextChanged
        CalculateValidLengths()
    End Sub

    Private Sub TextBoxMaximumLengthBefore_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxMaximumLengthBefore.TextChanged
        CalculateValidLengths()
    End Sub

    Private Sub TextBoxMinimumLengthAfter_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxMinimumLengthAfter.TextChanged
        CalculateValidLengths()
    End Sub

    Private Sub TextBoxMaximumLengthAfter_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBoxMaximumLengthAfter.TextChanged
        CalculateValidLengths()
    End Sub
End Class
