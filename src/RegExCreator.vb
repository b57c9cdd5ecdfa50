''' <summary>
''' Builds .NET regular-expression strings: simple anchored character-class patterns with a length
''' quantifier, and alternations that match exactly the three-digit, zero-padded integers within a
''' numeric range. For a range, SplitIntoParts cuts the interval into sub-ranges in which each digit
''' position varies independently. ConvertListToRegEx turns each sub-range into one alternative
''' built from per-digit character classes, and GetRegExStringFromLimits anchors the result. The
''' helper s3 pads values to three digits so every step can index the hundreds, tens and ones
''' characters. RegExCreate_test compares the generated pattern with the numeric bounds for every
''' value from 000 to 999.
''' </summary>
Module RegExCreator

    ''' <summary>
    ''' Enabled sets go into one bracket class in the fixed order digits, lower case, upper case;
    ''' for example (4, 8, True, True, False) gives "^[0-9A-Z]{4,8}$".
    ''' </summary>
    Public Function GetAlphaNumeric(pMinimumLength As Integer, pMaximumLength As Integer, pDigits As Boolean, pUpperCase As Boolean, pLowerCase As Boolean) As String
        Dim myStringBuilder As New System.Text.StringBuilder()
        myStringBuilder.Append("^[")
        If pDigits Then myStringBuilder.Append("0-9")
        If pLowerCase Then myStringBuilder.Append("a-z")
        If pUpperCase Then myStringBuilder.Append("A-Z")
        myStringBuilder.Append("]")
        ' Equal bounds use the single-count form, so (3, 3) yields "{3}" instead of "{3,3}".
        If pMinimumLength = pMaximumLength Then
            myStringBuilder.Append("{" & pMinimumLength.ToString() & "}")
        Else
            myStringBuilder.Append("{" & pMinimumLength.ToString() & "," & pMaximumLength.ToString() & "}")
        End If
        myStringBuilder.Append("$")
        Return myStringBuilder.ToString()
    End Function
    Public Function GetNumeric(pMinimumLength As Integer, pMaximumLength As Integer) As String
        Dim myStringBuilder As New System.Text.StringBuilder()
        myStringBuilder.Append("^")
        myStringBuilder.Append("[0-9]")
        If pMinimumLength = pMaximumLength Then
            myStringBuilder.Append("{" & pMinimumLength.ToString() & "}")
        Else
            myStringBuilder.Append("{" & pMinimumLength.ToString() & "," & pMaximumLength.ToString() & "}")
        End If
        myStringBuilder.Append("$")
        Return myStringBuilder.ToString()
    End Function
    Public Function GetRegExStringFromLimits(pMinimum As Integer, pMaximum As Integer) As String
        Dim myList As List(Of String) = SplitIntoParts(pMinimum, pMaximum)
        ' The non-capturing group keeps the alternation inside the anchors; without it "^" would
        ' bind only to the first alternative and "$" only to the last.
        Return "^(?:" & ConvertListToRegEx(myList) & ")$"
    End Function
    ''' <summary>
    ''' Returns entries "low-high" or a single value, all three digits wide; for example 234 to 253
    ''' gives "234-239", "240-249" and "250-253".
    ''' </summary>
    Public Function SplitIntoParts(pMinimum As Integer, pMaximum As Integer) As List(Of String)
        Dim myList As New List(Of String)
        Dim myMinString As String = s3(pMinimum)
        Dim myMaxString As String = s3(pMaximum)
        Dim myPointer As Integer = pMinimum
        'Prüfe auf Intervall unter 1. 
        '234 bis max. 253
        If Not i(myMinString(2)) = 0 Then
            Dim myDiff As Integer = pMaximum - pMinimum
            Dim myMax As Integer = (10 - i(myMinString(2)))
            If myDiff >= myMax Then
                myList.Add(myMinString & "-" & myMinString(0) & myMinString(1) & "9")
                myPointer = pMinimum + (10 - i(myMinString(2)))
            Else
                myList.Add(myMinString & "-" & myMaxString)
                Return myList
            End If
        End If
        'Prüfe auf Inervall unter 2
        'Z.B.230 bis max. 299
        If Not i(s3(myPointer)(1)) = 0 Then
            Dim myDiff As Integer = (pMaximum - myPointer)
            Dim myMax As Integer = 100 - (i(s3(myPointer)(1)) * 10)
            If myDiff > myMax Then
                myList.Add(s3(myPointer) & "-" & s3(myPointer)(0) & "99")
                myPointer = myPointer + 100 - (i(s3(myPointer)(1)) * 10)
            Else
                'Aufruf des aufzählenden Wechsels
                If Not myMaxString(1) = "0" Then
                    ' Full tens below the maximum's tens digit are covered in one entry, such as
                    ' 240 to 249 when the maximum is 253.
                    Dim myIndex As Integer = i(myMaxString(1)) - 1
                    If myIndex >= i(s3(myPointer)(1)) Then 'Immer zwei Sprünge
                        myList.Add(s3(myPointer) & "-" & s3(myPointer)(0) & myIndex.ToString() & "9")
                        myPointer = (i(s3(myPointer)(0)) * 100) + ((myIndex + 1) * 10)
                    End If
                End If
                'Aufruf des nicht aufzählenden wechseln
                If Not myMaxString(2) = "0" Then
                    Dim myDigit As Integer = i(myMaxString(2))
                    myList.Add(s3(myPointer) & "-" & s3(myPointer)(0) & s3(myPointer)(1) & myDigit.ToString())
                Else
                    ' A maximum ending in 0 is split into pointer up to maximum minus one, plus
                    ' the maximum itself, because ones 0 to 9 and ones 0 alone cannot share one
                    ' per-digit class.
                    If myPointer <> pMaximum Then
                        myList.Add(s3(myPointer) & "-" & s3(pMaximum - 1))
                    End If
                    myList.Add(myMaxString)
                End If
                Return myList
            End If
        End If
        ' Whole hundreds below the maximum's hundreds digit form one entry; for 100 to 345 this
        ' adds "100-299" and moves the pointer to 300.
        If Not i(myMaxString(0)) - i(s3(myPointer)(0)) = 0 Then
            If i(myMaxString(0)) - i(s3(myPointer)(0)) > 0 Then
                Dim myIndex As Integer = i(myMaxString(0)) - 1
                myList.Add(s3(myPointer) & "-" & myIndex.ToString() & "99")
                myPointer = (myIndex + 1) * 100
            End If
        End If
        ' Continuing 100 to 345: this adds "300-339", moving the pointer to 340.
        If Not myMaxString(1) = "0" Then
            Dim myIndex As Integer = i(myMaxString(1)) - 1
            myList.Add(s3(myPointer) & "-" & s3(myPointer)(0) & myIndex.ToString() & "9")
            myPointer = i(s3(myPointer)(0)) * 100 + (myIndex + 1) * 10
        End If
        ' Continuing: adds "340-345"; its alternative becomes "34[0-5]".
        If Not myMaxString(2) = "0" Then
            Dim myDigit As Integer = i(myMaxString(2))
            myList.Add(s3(myPointer) & "-" & s3(myPointer)(0) & s3(myPointer)(1) & myDigit.ToString())
        End If
        If myMaxString(2) = "0" Then
            myList.Add(myMaxString)
        End If
        Return myList
    End Function
    ''' <summary>
    ''' Each position of an entry becomes either a literal digit or a bracket range, which matches
    ''' exactly the entry's values because SplitIntoParts keeps positions independent.
    ''' </summary>
    Public Function ConvertListToRegEx(pList As List(Of String)) As String
        Dim sb As New Text.StringBuilder()
        For i As Integer = 0 To pList.Count - 1
            Dim myLocalSplit() As String = pList.Item(i).Split("-"c)
            If myLocalSplit.Count = 2 Then
                Dim myLSB1, myLSB2 As String
                myLSB1 = myLocalSplit(0)
                myLSB2 = myLocalSplit(1)
                Dim myRegEx As String = ""

                'Trichotomie für jede Ziffer
                If myLSB2.Chars(0) <> myLSB1.Chars(0) Then
                    myRegEx = myRegEx & _
                        "[" & myLSB1.Chars(0) & "-" & myLSB2.Chars(0) & "]"
                Else
                    myRegEx = myRegEx & myLSB2.Chars(0)
                End If

                If myLSB2.Chars(1) <> myLSB1.Chars(1) Then
                    myRegEx = myRegEx & _
                        "[" & myLSB1.Chars(1) & "-" & myLSB2.Chars(1) & "]"
                Else
                    myRegEx = myRegEx & myLSB2.Chars(1)
                End If

                If myLSB2.Chars(2) <> myLSB1.Chars(2) Then
                    myRegEx = myRegEx & _
                        "[" & myLSB1.Chars(2) & "-" & myLSB2.Chars(2) & "]"
                Else
                    myRegEx = myRegEx & myLSB2.Chars(2)
                End If
                sb.Append(myRegEx & "|")
            Else
                ' Entries without "-" are single values and are appended unchanged.
                sb.Append(myLocalSplit(0) & "|")
            End If
        Next
        Dim myString As String = sb.ToString()
        ' The trailing "|" is removed; an empty list returns an empty string.
        If myString.Length > 0 Then myString = myString.Substring(0, myString.Length - 1)
        Return myString
    End Function

    ''' <summary>
    ''' Left-pads with zeros to at least three characters, so 7 becomes "007" and 45 becomes "045".
    ''' </summary>
    Private Function s3(pInt As Integer) As String
        Dim myTemp As String = pInt.ToString()
        While myTemp.Length < 3
            myTemp = "0" & myTemp
        End While
        Return myTemp
    End Function

    ''' <summary>
    ''' Integer.Parse throws FormatException for a non-digit character.
    ''' </summary>
    Private Function i(pStr As String) As Integer
        Return Integer.Parse(pStr)
    End Function

    Private Function f_i(pStr As String) As Integer
        Return i(pStr)
    End Function

    ''' <summary>
    ''' Returns True only when, for every value from 0 to 999, the pattern matches exactly when the
    ''' value lies within the bounds.
    ''' </summary>
    Public Function RegExCreate_test(pMinimum As Integer, pMaximum As Integer) As Boolean
        Dim myList As List(Of String) = SplitIntoParts(pMinimum, pMaximum)
        Dim myRegEx As New System.Text.RegularExpressions.Regex(ConvertListToRegEx(myList))
        Dim Result As Boolean = False
        For i As Integer = 0 To 999
            ' The pattern has no anchors, but every alternative is exactly three characters long,
            ' so any match against a three-character input covers the whole string.
            If Not myRegEx.IsMatch(s3(i)) = (pMinimum <= i And i <= pMaximum) Then
                Result = True
            End If
        Next
        Return Not Result
    End Function
End Module
