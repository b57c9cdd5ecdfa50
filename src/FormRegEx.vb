' A modal dialog edits two lists of regular expressions, one marked valid and one marked faulty,
' each shown as rows of a textbox with Creator, Delete and Test buttons built at run time. The
' overloaded ShowDialog turns the caller's patterns into rows, shows the form modally, and passes
' new lists back through its ByRef parameters only after Save has compiled every row. Each group
' keeps its rows in four parallel lists that share one index, and shared click handlers find their
' row by matching control Names taken from one counter. ArrangeControls recomputes every position
' and the form height after each add or delete.
Option Strict On
Option Explicit On
Imports System.Text.RegularExpressions

Public Class FormRegEx
#Region "Attributes"

    ''' <summary>
    ''' Rebuilt from the row text in ButtonSave_Click; that rebuilt list is what the caller
    ''' receives.
    ''' </summary>
    Private _valids As List(Of Regex)
    Private _faulties As List(Of Regex)

    ''' <summary>
    ''' Starts True, so closing the dialog any way other than a successful Save leaves the caller's
    ''' lists unchanged.
    ''' </summary>
    Private _canceled As Boolean = True
    Private _tutorial As Boolean = False

    ''' <summary>
    ''' Set True while ShowDialog loads rows, so each row added does not trigger its own layout
    ''' pass; the initial Nothing converts to False.
    ''' </summary>
    Public _disabledArrangeControls As Boolean = Nothing

    ''' <summary>
    ''' Index i in each of a group's four lists belongs to the same row, so every add and delete
    ''' must change all four lists together.
    ''' </summary>
    Private _faultyTextbox As New List(Of TextBox)
    Private _faultyButtonDelete As New List(Of Button)
    Private _faultyButtonTest As New List(Of Button)
    Private _faultyButtonCreator As New List(Of Button)

    Private _validTextbox As New List(Of TextBox)
    Private _validButtonDelete As New List(Of Button)
    Private _validButtonTest As New List(Of Button)
    Private _validButtonCreator As New List(Of Button)

    ''' <summary>
    ''' Numbers every new row in both groups and is never decremented, so names stay unique after
    ''' deletes. For example, a valid row created first has Test button "0b" and a faulty row
    ''' created next has "1b", so a name search across both groups finds one row.
    ''' </summary>
    Private counter As Int32 = 0

#End Region

    ''' <summary>
    ''' A Nothing argument is treated as an empty list, and because the parameters are ByRef, that
    ''' empty list is written back to the caller even on cancel.
    ''' </summary>
    Public Overloads Sub ShowDialog(ByRef pValids As List(Of Regex), ByRef pFaulties As List(Of Regex), Optional pTutorial As Boolean = False)
        _tutorial = pTutorial

        If _tutorial Then
            ButtonAddValidRegEx.BackColor = Drawing.Color.LightSalmon
        End If

        _disabledArrangeControls = True

        _valids = New List(Of Regex)
        _faulties = New List(Of Regex)

        If IsNothing(pValids) Then pValids = New List(Of Regex)
        If IsNothing(pFaulties) Then pFaulties = New List(Of Regex)

        If pValids.Count > 0 Then

            For i = 0 To pValids.Count - 1
                ' Regex.ToString gives back only the pattern, so any RegexOptions on the caller's
                ' objects are not carried over.
                _valids.Add(New Regex(pValids(i).ToString))
                ' The click handler appends the row at the end of the lists, so index Count - 1
                ' addresses it. This assignment also overwrites the tutorial sample text that the
                ' handler puts in the first row.
                ButtonAddValidRegEx_Click(Nothing, Nothing)
                _validTextbox(_validTextbox.Count - 1).Text = pValids(i).ToString
            Next

        End If

        If pFaulties.Count > 0 Then

            For i = 0 To pFaulties.Count - 1
                _faulties.Add(New Regex(pFaulties(i).ToString))
                ButtonAddFaultyRegEx_Click(Nothing, Nothing)
                _faultyTextbox(_faultyTextbox.Count - 1).Text = pFaulties(i).ToString
            Next

        End If

        ' Layout is re-enabled and run once for all loaded rows; until now the new controls stayed
        ' hidden.
        _disabledArrangeControls = False
        ArrangeControls()

        ' Blocks until Save or Cancel calls Close, or the user closes the window.
        MyBase.ShowDialog()

        If _canceled = False Then
            pValids = _valids
            pFaulties = _faulties
        End If

    End Sub

    ''' <summary>
    ''' Valid rows start at y 36 with a 26 px pitch. Faulty rows start 49 px below the last valid
    ''' row. For example, two valid rows sit at 36 and 62, the faulty label moves to 85 and the
    ''' first faulty row to 111. With no faulty rows, Save goes to 111 + 28 = 139 and the form
    ''' height to 212.
    ''' </summary>
    Private Sub ArrangeControls()
        If _disabledArrangeControls = False Then
            SuspendLayout()

            Dim yValids As Int32
            For i = 0 To _validTextbox.Count - 1

                Dim t = _validTextbox(i)
                Dim b = _validButtonDelete(i)
                Dim bb = _validButtonTest(i)
                Dim bc = _validButtonCreator(i)

                t.Location = New Point(16, 36 + 26 * i)
                t.Size = New Size(217, 20)
                t.Visible = True

                bc.Location = New Point(239, (35 + 26 * i))

                bc.Size = New Size(75, 20)
                bc.Visible = True

                b.Location = New Point(326, (35 + 26 * i))

                b.Size = New Size(75, 20)
                b.Visible = True

                bb.Location = New Point(413, (35 + 26 * i))
                bb.Size = New Size(75, 20)
                bb.Visible = True

            Next

            ' With no rows, the label's Y plus 26 is used in place of a row position, so the next
            ' section keeps the same spacing.
            If _validTextbox.Count = 0 Then
                yValids = LabelValidRegEx.Location.Y + 26
            Else
                yValids = _validTextbox(_validTextbox.Count - 1).Location.Y
            End If


            LabelFaultyRegEx.Location = New Point(12, yValids + 23)
            ButtonAddFaultyRegEx.Location = New Point(380, yValids + 23)

            Dim yFaulties As Int32
            For i = 0 To _faultyTextbox.Count - 1

                Dim t = _faultyTextbox(i)
                Dim b = _faultyButtonDelete(i)
                Dim bb = _faultyButtonTest(i)
                Dim bc = _faultyButtonCreator(i)

                t.Location = New Point(16, (yValids + 49) + 26 * i)
                t.Size = New Size(217, 20)
                t.Visible = True

                bc.Location = New Point(239, (yValids + 49) + 26 * i)
                bc.Size = New Size(75, 20)
                bc.Visible = True

                b.Location = New Point(326, (yValids + 49) + 26 * i)
                b.Size = New Size(75, 20)
                b.Visible = True

                bb.Location = New Point(413, (yValids + 49) + 26 * i)
                bb.Size = New Size(75, 20)
                bb.Visible = True
            Next

            If _faultyTextbox.Count = 0 Then
                yFaulties = LabelFaultyRegEx.Location.Y + 26
            Else
                yFaulties = _faultyTextbox(_faultyTextbox.Count - 1).Location.Y
            End If


            ButtonSave.Location = New Point(413, yFaulties + 28)
            ButtonCancel.Location = New Point(12, yFaulties + 28)
            ' Setting the maximum, current and minimum size to the same value keeps the user from
            ' resizing the form.
            MaximumSize = New Size(516, ButtonSave.Location.Y + 73)
            Size = New Size(516, ButtonSave.Location.Y + 73)
            MinimumSize = New Size(516, ButtonSave.Location.Y + 73)
            ResumeLayout()
        End If
    End Sub

    ''' <summary>
    ''' Builds one valid row whose controls stay hidden until ArrangeControls places them. In
    ''' tutorial mode, the first row gets a sample pattern, and each textbox is colored and tracked
    ''' for input.
    ''' </summary>
    Private Sub ButtonAddValidRegEx_Click(sender As Object, e As EventArgs) Handles ButtonAddValidRegEx.Click

        Dim t As New TextBox
        t.Name = counter.ToString & "t"

        If counter = 0 And _tutorial Then
            t.Text = "[0-9]{1,10}"
        End If

        t.Visible = False
        Controls.Add(t)
        _validTextbox.Add(t)

        If _tutorial Then
            ButtonAddValidRegEx.BackColor = Drawing.Color.LightGreen
            t.BackColor = Drawing.Color.LightSalmon
            ' The TextChanged handler is attached only in tutorial mode, so
            ' ButtonDeleteValid_Click detaches it under the same condition.
            AddHandler t.TextChanged, AddressOf Textbox_TextChanged
        End If

        Dim b As New Button
        b.Name = counter.ToString
        b.Text = "Delete"
        b.Visible = False
        ' The Delete button's Name is the bare counter value; the delete handlers compare names to
        ' find the row.
        AddHandler b.Click, AddressOf ButtonDeleteValid_Click
        Controls.Add(b)
        _validButtonDelete.Add(b)

        Dim bb As New Button
        bb.Name = counter.ToString & "b"
        bb.Text = "Test"
        bb.Visible = False
        AddHandler bb.Click, AddressOf ButtonTest_Click
        Controls.Add(bb)
        _validButtonTest.Add(bb)

        Dim bc As New Button
        bc.Name = counter.ToString & "c"
        bc.Text = "Creator"
        bc.Visible = False
        AddHandler bc.Click, AddressOf ButtonCreator_Click
        Controls.Add(bc)
        _validButtonCreator.Add(bc)

        counter += 1
        ArrangeControls()
    End Sub

    ''' <summary>
    ''' Recolors a tutorial textbox green once it holds any text and salmon again when it is
    ''' cleared.
    ''' </summary>
    Private Sub Textbox_TextChanged(sender As Object, args As EventArgs)
        Dim ctrl As TextBox = DirectCast(sender, TextBox)
        If ctrl.Text.Length > 0 Then
            ctrl.BackColor = Drawing.Color.LightGreen
        Else
            ctrl.BackColor = Drawing.Color.LightSalmon
        End If
    End Sub


    ''' <summary>
    ''' Builds one faulty row the same way as a valid row, with no tutorial coloring or TextChanged
    ''' tracking.
    ''' </summary>
    Private Sub ButtonAddFaultyRegEx_Click(sender As Object, e As EventArgs) Handles ButtonAddFaultyRegEx.Click

        Dim t As New TextBox
        t.Name = counter.ToString & "t"
        t.Visible = False
        Controls.Add(t)
        _faultyTextbox.Add(t)

        Dim b As New Button
        b.Name = counter.ToString
        b.Text = "Delete"
        b.Visible = False
        AddHandler b.Click, AddressOf ButtonDeleteFaulty_Click
        Controls.Add(b)
        _faultyButtonDelete.Add(b)

        Dim bb As New Button
        bb.Name = counter.ToString & "b"
        bb.Text = "Test"
        bb.Visible = True
        AddHandler bb.Click, AddressOf ButtonTest_Click
        Controls.Add(bb)
        _faultyButtonTest.Add(bb)

        Dim bc As New Button
        bc.Name = counter.ToString & "c"
        bc.Text = "Creator"
        bc.Visible = False
        AddHandler bc.Click, AddressOf ButtonCreator_Click
        Controls.Add(bc)
        _faultyButtonCreator.Add(bc)

        counter += 1
        ArrangeControls()
    End Sub

    ''' <summary>
    ''' Finds the row whose Delete button has the sender's Name. It detaches handlers, removes and
    ''' disposes all four controls, and drops index i from all four lists so they stay parallel.
    ''' </summary>
    Private Sub ButtonDeleteValid_Click(sender As Object, e As EventArgs)
        Dim b = DirectCast(sender, Button)

        For i = 0 To _validButtonDelete.Count - 1
            If _validButtonDelete(i).Name = b.Name Then
                RemoveHandler _validButtonDelete(i).Click, AddressOf ButtonDeleteValid_Click
                RemoveHandler _validButtonTest(i).Click, AddressOf ButtonTest_Click
                RemoveHandler _validButtonCreator(i).Click, AddressOf ButtonCreator_Click
                If _tutorial Then RemoveHandler _validTextbox(i).TextChanged, AddressOf Textbox_TextChanged
                Controls.Remove(_validButtonDelete(i))
                Controls.Remove(_validTextbox(i))
                Controls.Remove(_validButtonTest(i))
                Controls.Remove(_validButtonCreator(i))
                _validButtonDelete(i).Dispose()
                _validTextbox(i).Dispose()
                _validButtonTest(i).Dispose()
                _validButtonCreator(i).Dispose()
                _validButtonDelete.RemoveAt(i)
                _validTextbox.RemoveAt(i)
                _validButtonTest.RemoveAt(i)
                _validButtonCreator.RemoveAt(i)
                ArrangeControls()
                ' The loop bound was fixed before the lists shrank, so returning here keeps the
                ' loop from indexing past their new end.
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same removal as for valid rows; no TextChanged handler is detached because faulty textboxes
    ''' never get one.
    ''' </summary>
    Private Sub ButtonDeleteFaulty_Click(sender As Object, e As EventArgs)
        Dim b = DirectCast(sender, Button)

        For i = 0 To _faultyButtonDelete.Count - 1
            If _faultyButtonDelete(i).Name = b.Name Then
                RemoveHandler _faultyButtonDelete(i).Click, AddressOf ButtonDeleteFaulty_Click
                RemoveHandler _faultyButtonTest(i).Click, AddressOf ButtonTest_Click
                RemoveHandler _faultyButtonCreator(i).Click, AddressOf ButtonCreator_Click
                Controls.Remove(_faultyButtonDelete(i))
                Controls.Remove(_faultyTextbox(i))
                Controls.Remove(_faultyButtonTest(i))
                Controls.Remove(_faultyButtonCreator(i))
                _faultyButtonDelete(i).Dispose()
                _faultyTextbox(i).Dispose()
                _faultyButtonTest(i).Dispose()
                _faultyButtonCreator(i).Dispose()
                _faultyButtonDelete.RemoveAt(i)
                _faultyTextbox.RemoveAt(i)
                _faultyButtonTest.RemoveAt(i)
                _faultyButtonCreator.RemoveAt(i)
                ArrangeControls()
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' One handler serves both groups, so it searches both lists. Unique names mean one row
    ''' matches, and its current text is passed to the test dialog.
    ''' </summary>
    Private Sub ButtonTest_Click(sender As Object, e As EventArgs)
        Dim b = DirectCast(sender, Button)

        For i = 0 To _validButtonTest.Count - 1
            If _validButtonTest(i).Name = b.Name Then
                Dim s = _validTextbox(i).Text
                Dim f = New FormRegExTest
                f.ShowDialog(s)
            End If
        Next

        For i = 0 To _faultyButtonTest.Count - 1
            If _faultyButtonTest(i).Name = b.Name Then
                Dim s = _faultyTextbox(i).Text
                Dim f = New FormRegExTest
                f.ShowDialog(s)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Opens the creator dialog with the row's current text and writes whatever that dialog returns
    ''' back into the same textbox.
    ''' </summary>
    Private Sub ButtonCreator_Click(sender As Object, e As EventArgs)
        Dim b = DirectCast(sender, Button)

        For i = 0 To _validButtonCreator.Count - 1
            If _validButtonCreator(i).Name = b.Name Then
                Dim f = New FormCreateRegularExpression
                _validTextbox(i).Text = f.ShowDialog(_validTextbox(i).Text)
            End If
        Next

        For i = 0 To _faultyButtonCreator.Count - 1
            If _faultyButtonCreator(i).Name = b.Name Then
                Dim f = New FormCreateRegularExpression
                _faultyTextbox(i).Text = f.ShowDialog(_faultyTextbox(i).Text)
            End If
        Next

    End Sub


    ''' <summary>
    ''' Compiles every row in order. The first pattern that throws ArgumentException shows its
    ''' message, focuses that textbox and leaves the dialog open, so the caller's lists stay
    ''' unchanged.
    ''' </summary>
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        ' Tracks the textbox being compiled so the catch block can focus it.
        Dim current As TextBox = Nothing
        Try
            _valids = New List(Of Regex)
            For i = 0 To _validTextbox.Count - 1
                current = _validTextbox(i)
                _valids.Add(New Regex(current.Text))
            Next
            _faulties = New List(Of Regex)
            For i = 0 To _faultyTextbox.Count - 1
                current = _faultyTextbox(i)
                _faulties.Add(New Regex(current.Text))
            Next
        Catch ex As ArgumentException
            MessageBox.Show(ex.Message)
            If current IsNot Nothing Then current.Focus()
            Return
        End Try
        ' Reached only when every pattern compiled; this lets ShowDialog copy the new lists to the
        ' caller.
        _canceled = False
        Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        ' Explicitly marks the dialog as canceled, so ShowDialog returns without touching the
        ' caller's lists.
        _canceled = True
        Close()
    End Sub

End Class
