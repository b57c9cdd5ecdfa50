Imports System.Text.RegularExpressions

''' <summary>
''' Validation rules decide whether a scan runs a transaction.
''' </summary>
Public Class ValidationRuleTests
    Private Shared Function ComplexPattern(pLower As String, pUpper As String, Optional pBefore As String = Nothing) As String
        Dim dialog As New Dialog(Of FormComplexExpression)(Function() New FormComplexExpression().ShowDialog())
        SetText(dialog.Form, "TextBoxComplexLowerLimit", pLower)
        SetText(dialog.Form, "TextBoxComplexUpperLimit", pUpper)
        If pBefore IsNot Nothing Then
            OnForm(dialog.Form, Sub() Find(Of CheckBox)(dialog.Form, "CheckBoxAddSimpleBefore").Checked = True)
            SetText(dialog.Form, "TextBoxMinimumLengthBefore", pBefore)
            SetText(dialog.Form, "TextBoxMaximumLengthBefore", pBefore)
            Assert.Equal((3 + CInt(pBefore)).ToString(), OnForm(dialog.Form, Function() Find(Of Label)(dialog.Form, "LabelValidLengthsDisplay").Text))
        End If
        Click(dialog.Form, "ButtonGenerateComplex")
        Return dialog.Result()
    End Function

    ''' <summary>
    ''' A range pattern matches the three-digit numbers of its range and nothing else.
    ''' </summary>
    <Fact>
    Public Sub RangePatternMatchesOnlyTheNumbersOfItsRange()
        For Each range In {(234, 587), (7, 23), (240, 300)}
            Dim pattern As New Regex(ComplexPattern(range.Item1.ToString(), range.Item2.ToString()))
            For i = 0 To 999
                Dim number = i.ToString("000")
                Assert.True(pattern.IsMatch(number) = (range.Item1 <= i AndAlso i <= range.Item2), range.ToString() & " " & number)
                Assert.False(pattern.IsMatch("1" & number) OrElse pattern.IsMatch(number & "0") OrElse pattern.IsMatch("x" & number), range.ToString() & " " & number)
            Next
            If range.Item1 < 100 Then Assert.False(pattern.IsMatch(range.Item1.ToString()))
        Next
        Dim withDigitsBefore As New Regex(ComplexPattern("234", "587", "2"))
        Assert.True(withDigitsBefore.IsMatch("12300"))
        Assert.False(withDigitsBefore.IsMatch("1300") OrElse withDigitsBefore.IsMatch("12600"))
    End Sub

    <Fact>
    Public Sub CreatorFillsTheSimplePattern()
        Dim creator As New Dialog(Of FormCreateRegularExpression)(Function() New FormCreateRegularExpression().ShowDialog("old"))
        Click(creator.Form, "ButtonSimpleRegularExpression")
        Dim simple = WaitFor(Of FormSimpleExpression)()
        SetText(simple, "TextBoxMinimumLength", "3")
        SetText(simple, "TextBoxMaximumLength", "5")
        OnForm(simple, Sub() Find(Of CheckBox)(simple, "CheckBoxUpperCaseLetters").Checked = True)
        Click(simple, "ButtonGenerate")
        ReadUntil(creator.Form, Function() Find(Of TextBox)(creator.Form, "TextBoxRegularExpression").Text, Function(t) t <> "old")
        Click(creator.Form, "ButtonOK")
        Assert.Equal("^[0-9A-Z]{3,5}$", creator.Result())
    End Sub

    ''' <summary>
    ''' FormRegEx as a transaction opens it: rows are added, deleted and tested, and Save hands back
    ''' both lists.
    ''' </summary>
    <Fact>
    Public Sub RegExDialogEditsValidAndInvalidPatterns()
        Dim valids As New List(Of Regex) From {New Regex("^A")}
        Dim faulties As New List(Of Regex)
        Dim dialog As New Dialog(Of FormRegEx)(Function()
                                                    Using regEx As New FormRegEx
                                                        regEx.ShowDialog(valids, faulties)
                                                    End Using
                                                    Return Nothing
                                                End Function)
        Dim form = dialog.Form
        OnForm(form, Sub() Find(Of Button)(form, "ButtonAddValidRegEx").PerformClick())
        SetText(form, "1t", "^B")
        OnForm(form, Sub() Find(Of Button)(form, "ButtonAddFaultyRegEx").PerformClick())
        SetText(form, "2t", "^X")
        OnForm(form, Sub() Find(Of Button)(form, "ButtonAddValidRegEx").PerformClick())
        OnForm(form, Sub() Find(Of Button)(form, "3").PerformClick())

        Click(form, "1b")
        Dim test = WaitFor(Of FormRegExTest)()
        Assert.Equal("^B", OnForm(test, Function() Find(Of TextBox)(test, "TextBox1").Text))
        SetText(test, "TextBox1", "[0-9]+")
        SetText(test, "RichTextBox1", "ab12 cd345")
        OnForm(test, Sub() Find(Of Button)(test, "ButtonTest").PerformClick())
        Assert.Equal({"2:12", "7:345"}, OnForm(test, Function() Find(Of ListView)(test, "ListView1").Items.Cast(Of ListViewItem)().Select(Function(x) x.Text).ToArray()))
        CloseForm(test)

        ' A pattern that is no regular expression is reported, and the dialog stays open.
        SetText(form, "2t", "(")
        Click(form, "ButtonSave")
        Dim box = WaitForMessageBox()
        Assert.Contains("(", MessageText(box))
        CloseForm(box)
        OnForm(form, Sub() box.Dispose())
        SetText(form, "2t", "^X")
        Click(form, "ButtonSave")
        dialog.Result()
        Assert.Equal({"^A", "^B"}, valids.Select(Function(r) r.ToString()))
        Assert.Equal({"^X"}, faulties.Select(Function(r) r.ToString()))
    End Sub

    ''' <summary>
    ''' Invalid patterns are checked first; every valid pattern is tried before the scan is refused.
    ''' </summary>
    <Fact>
    Public Sub TransactionTriesEveryValidPatternAfterTheInvalidOnes()
        Dim transaction As New clsTransaction With {.TransactionName = "T", .TransactionType = clsTransaction.TransactionTypes.PowerShell}
        Dim messages = Function(pScan As String) transaction.InterpretFullInput(pScan, Nothing).Select(Function(r) r.CustomErrorMessage).ToList()
        Assert.Equal({"Invalid Scan"}, messages("A1"))

        transaction.RegExValids = New List(Of Regex) From {New Regex("^A"), New Regex("^B")}
        transaction.RegExFaulty = New List(Of Regex) From {New Regex("1$")}
        Assert.Equal({"Invalid Scan (Defined as invalid 1$)"}, messages("A1"))
        Assert.Equal({"T: No valid Validation Rule (RegExpression)."}, messages("C2"))
        Assert.DoesNotContain("T: No valid Validation Rule (RegExpression).", messages("B2"))
    End Sub

    <Fact>
    Public Sub SelectConversionReturnsTheChosenToken()
        Dim conversion As frmSelectConversion = Nothing
        Dim open = Function() New Dialog(Of frmSelectConversion)(Function()
                                                                      conversion = New frmSelectConversion
                                                                      Using conversion
                                                                          conversion.ShowDialog(0, 0)
                                                                      End Using
                                                                      Return Nothing
                                                                  End Function)
        Dim dialog = open()
        SetText(dialog.Form, "txtRegEx", "[0-9]+")
        SetText(dialog.Form, "txtRegExN", "3")
        Click(dialog.Form, "btnRegExN")
        dialog.Result()
        Assert.Equal({"%SCAN:REGEX:2%", "[0-9]+"}, {conversion.contype, conversion.regextxt})

        ' A match number box without a number starts again at the first match.
        Dim again = open()
        SetText(again.Form, "txtRegExN", "")
        Click(again.Form, "btnRegExN")
        Assert.Equal("First Match number = 1", CloseMessageBox())
        again.Result()
        Assert.Equal("%SCAN:REGEX:0%", conversion.contype)
    End Sub
End Class
