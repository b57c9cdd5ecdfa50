''' <summary>
''' Lets the user pick how a selected value is converted, then closes and leaves the choice in
''' public fields for the caller to read after the modal dialog returns. The source list is "SCAN"
''' followed by each parameter name from the saved clsParameter list. Each button writes a
''' percent-delimited token into contype. The regex buttons also store the pattern, offset and
''' length, while the other buttons reset them. Callers open the form with the ShowDialog(offset,
''' length) overload, which fills the boxes, and Cancel sets contype to "-".
''' </summary>
Public Class frmSelectConversion
    ''' <summary>
    ''' If the window is closed without pressing a button, these fields keep their previous values,
    ''' which for a new form are the defaults set here.
    ''' </summary>
    Public contype As String = ""
    Public regextxt As String = ""
    Public regexOffset As Integer = 0
    Public regexLength As Integer = 0
    Private Sub frmSelectConversion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBoxSelect.Items.Clear()
        ComboBoxSelect.Items.Add("SCAN")
        ' Parameter names are added after "SCAN", so index 0, selected below, is always the scan
        ' source.
        Dim myList As List(Of clsParameter) = XmlObject(Of clsParameter).LoadAll()
        For Each itm As clsParameter In myList
            ComboBoxSelect.Items.Add(itm.ParameterName)
        Next
        ComboBoxSelect.SelectedIndex = 0
    End Sub

    Private Sub ComboBoxSelect_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxSelect.SelectedIndexChanged
        btnCopy.Text = "Copy " + ComboBoxSelect.Text + " Value without conversion"

    End Sub

    ''' <summary>
    ''' A length of 0 is shown as an empty box, and the regex buttons read an empty box back as 0,
    ''' so 0 survives the round trip.
    ''' </summary>
    Overloads Sub ShowDialog(pOffset As Integer, pLength As Integer)
        TextBoxOffset.Text = pOffset
        If pLength = 0 Then
            TextBoxLength.Text = ""
        Else
            TextBoxLength.Text = pLength
        End If
        MyBase.ShowDialog()
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        If ComboBoxSelect.Text = "SCAN" Then
            contype = "%SCAN:VALUE%"
        Else
            ' A parameter named "P1" gives "%MEM:VALUE:P1:%".
            contype = "%MEM:VALUE:" + ComboBoxSelect.Text + ":%"
        End If
        regextxt = ""
        regexOffset = 0 : regexLength = 0
        Me.Close()

    End Sub

    Private Sub btnCreate_Click(sender As Object, e As EventArgs) Handles btnCreate.Click
        Dim frm As New FormCreateRegularExpression()
        ' The box is replaced with whatever the creator dialog's ShowDialog overload returns when
        ' given the current pattern.
        txtRegEx.Text = frm.ShowDialog(txtRegEx.Text)
    End Sub

    Private Sub btnRegex_Click(sender As Object, e As EventArgs) Handles btnRegex.Click
        If ComboBoxSelect.Text = "SCAN" Then
            contype = "%SCAN:REGEX%"
        Else
            contype = "%MEM:REGEX:" + ComboBoxSelect.Text + ":"
        End If

        regextxt = txtRegEx.Text
        ' An empty or non-numeric offset falls back to 0 rather than failing the conversion.
        If IsNumeric(TextBoxOffset.Text) Then
            regexOffset = TextBoxOffset.Text
        Else
            regexOffset = CInt("0")
        End If
        If IsNumeric(TextBoxLength.Text) Then
            regexLength = TextBoxLength.Text
        Else
            regexLength = 0
        End If

        Me.Close()

    End Sub

    Private Sub btnRegExN_Click(sender As Object, e As EventArgs) Handles btnRegExN.Click
        ' The box holds a 1-based match number, but the token carries the 0-based index, e.g. "3"
        ' gives "%SCAN:REGEX:2%". Numbers below 1, and a box without a number, are reset to 1.
        Dim ix As Integer = Val(txtRegExN.Text) - 1
        If ix < 0 Then
            MsgBox("First Match number = 1")
            txtRegExN.Text = 1 : ix = 0
        End If
        If ComboBoxSelect.Text = "SCAN" Then
            contype = "%SCAN:REGEX:" + ix.ToString + "%"
        Else
            contype = "%MEM:REGEX:" + ComboBoxSelect.Text + ":" + ix.ToString + "%"
        End If

        regextxt = txtRegEx.Text
        ' Offset and length are read exactly as in the plain regex button.
        If IsNumeric(TextBoxOffset.Text) Then
            regexOffset = TextBoxOffset.Text
        Else
            regexOffset = CInt("0")
        End If
        If IsNumeric(TextBoxLength.Text) Then
            regexLength = TextBoxLength.Text
        Else
            regexLength = 0
        End If

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' "-" marks an explicit cancel, which a caller can tell apart from the empty default.
        contype = "-"
        regextxt = ""
        regexOffset = 0 : regexLength = 0
        Me.Close()

    End Sub

    Private Sub btnDate_Click(sender As Object, e As EventArgs) Handles btnDate.Click
        ' The date and time buttons emit fixed tokens that use no source or pattern, so the regex
        ' fields are cleared.
        contype = "%DATE%"
        regextxt = ""
        regexOffset = 0 : regexLength = 0
        Me.Close()

    End Sub

    Private Sub btnTime_Click(sender As Object, e As EventArgs) Handles btnTime.Click
        contype = "%TIME%"
        regextxt = ""
        regexOffset = 0 : regexLength = 0
        Me.Close()

    End Sub

    Private Sub btnSDATE_Click(sender As Object, e As EventArgs) Handles btnSDATE.Click
        contype = "%SDATE%"
        regextxt = ""
        regexOffset = 0 : regexLength = 0
        Me.Close()

    End Sub

    Private Sub btnMTIME_Click(sender As Object, e As EventArgs) Handles btnMTIME.Click
        contype = "%MTIME%"
        regextxt = ""
        regexOffset = 0 : regexLength = 0
        Me.Close()

    End Sub
    Private Sub TextBoxOffset_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBoxOffset.KeyUp
        ' Enter and an empty box skip the check so the user can clear the field. Any non-numeric
        ' text, such as "1a", wipes the whole box and shows a warning.
        If e.KeyCode = Keys.Enter Or String.IsNullOrEmpty(TextBoxOffset.Text) Then Exit Sub
        If Not IsNumeric(TextBoxOffset.Text) Then
            TextBoxOffset.Text = ""
            MsgBox("Please enter a number.")
        End If
    End Sub

    Private Sub TextBoxLength_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBoxLength.KeyUp
        ' This is the same check as for the offset box, applied to the length.
        If e.KeyCode = Keys.Enter Or String.IsNullOrEmpty(TextBoxLength.Text) Then Exit Sub
        If Not IsNumeric(TextBoxLength.Text) Then
            TextBoxLength.Text = ""
            MsgBox("Please enter a number.")
        End If
    End Sub
End Class
