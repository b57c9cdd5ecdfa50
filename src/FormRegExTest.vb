''' <summary>
''' Tries a regular expression against sample text: the caller's pattern seeds TextBox1, and each
''' test recompiles whatever TextBox1 then holds and lists all matches found in RichTextBox1.
''' </summary>
Public Class FormRegExTest
    Dim _regex As System.Text.RegularExpressions.Regex

    Public Overloads Sub ShowDialog(ByVal pRegEx As String)
        _regex = New System.Text.RegularExpressions.Regex(pRegEx)
        TextBox1.Text = pRegEx
        MyBase.ShowDialog()
    End Sub

    Private Sub ButtonTest_Click(sender As Object, e As EventArgs) Handles ButtonTest.Click
        ListView1.Items.Clear()
        Try
            ' Rebuilt on every click so that edits take effect; an invalid pattern goes to the
            ' Catch, which shows its message and leaves the list cleared.
            _regex = New System.Text.RegularExpressions.Regex(TextBox1.Text)
            Dim iMatches As System.Text.RegularExpressions.MatchCollection = _regex.Matches(RichTextBox1.Text)
            For I As Integer = 0 To iMatches.Count - 1
                For li As Integer = 0 To iMatches(I).Captures.Count - 1
                    ' Each entry is the offset, a colon, then the text, e.g. "4:abc".
                    ListView1.Items.Add(iMatches(I).Captures(li).Index.ToString & ":" & iMatches(I).Captures(li).Value)
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub
End Class
