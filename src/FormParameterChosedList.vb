''' <summary>
''' Lists the stored parameters whose dynpro and program, joined by one space, equal the string
''' passed to Show, and lets the user add, edit or delete them. Each action writes through
''' XmlObject(Of clsParameter) and raises ItemChanged only when a change was stored. It then reloads
''' the whole list and reselects the earlier selection by GUID. Show(String) sets the filter before
''' MyBase.Show, so the first refresh in Load already sees it.
''' </summary>
Public Class FormParameterChosedList


#Region "Global Variables"
    ''' <summary>
    ''' Filter key: a parameter with dynpro "100" and program "ZPROG" matches only "100 ZPROG".
    ''' </summary>
    Private _dynProAndProgram As String
    Private _parameterList As List(Of clsParameter)


#End Region

#Region "Events"
    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)
#End Region

#Region "Methods"

    Public Overloads Sub Show(pDynProAndProgram As String)
        _dynProAndProgram = pDynProAndProgram
        MyBase.Show()
    End Sub
#End Region

#Region "Helper Methods"
    Private Sub FormParameterList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshItems()
    End Sub
    Private Sub RefreshItems()

        ' The selection is taken before rebinding so it can be found again by GUID afterwards.
        Dim oldSelectedParam As clsParameter = GetSelectedItem()

        _parameterList = XmlObject(Of clsParameter).LoadAll()
        _parameterList = _parameterList.FindAll(Function(x) x.ParameterDynpro & " " & x.ParameterProgram = _dynProAndProgram)
        DataGridView1.DataSource = _parameterList

        If Not IsNothing(oldSelectedParam) Then
            ' Row i matches list item i because the grid is bound straight to _parameterList. Only
            ' the first cell of the matching row is selected.
            For i As Integer = 0 To _parameterList.Count - 1
                If _parameterList.Item(i).GUID = oldSelectedParam.GUID Then
                    DataGridView1.Rows(i).Cells(0).Selected = True
                End If
            Next
        End If

        DataGridView1.AutoResizeColumns()

    End Sub

    Private Function GetSelectedItem() As clsParameter

        ' Whole-row selection is tried first. Otherwise the row of the first selected cell is
        ' used, which covers the cell that RefreshItems selects.
        If Not IsNothing(DataGridView1.SelectedRows) AndAlso DataGridView1.SelectedRows.Count > 0 Then
            Return DataGridView1.SelectedRows(0).DataBoundItem
        ElseIf Not IsNothing(DataGridView1.SelectedCells.Count) AndAlso DataGridView1.SelectedCells.Count > 0 Then
            Return DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).DataBoundItem
        Else
            Return Nothing
        End If

    End Function

    Private Function DeleteSelectedItem() As Boolean
        Dim selectedParam As clsParameter = GetSelectedItem()

        If Not IsNothing(selectedParam) Then
            Return XmlObject(Of clsParameter).Delete(selectedParam)
        Else
            Return False
        End If

    End Function

#End Region

#Region "UI Actions"
    Private Sub ButtonNewParameter_Click(sender As Object, e As EventArgs) Handles ButtonNewParameter.Click
        Dim form As New FormParameterAlter

        ' A Nothing result means nothing is saved and no event fires. The list is still reloaded.
        Dim newParam As clsParameter = form.ShowDialog(Nothing, True)

        If Not IsNothing(newParam) Then
            XmlObject(Of clsParameter).Save(newParam)

            RaiseEvent ItemChanged(Me, EventArgs.Empty)
        End If
        RefreshItems()

    End Sub

    Private Sub ButtonEditParameter_Click(sender As Object, e As EventArgs) Handles ButtonEditParameter.Click
        Dim form As New FormParameterAlter

        Dim selectedParam As clsParameter = GetSelectedItem()
        If IsNothing(selectedParam) Then
            MsgBox("No Parameter selected.")
            Return
        End If

        Dim editedParam As clsParameter = form.ShowDialog(selectedParam, False)

        If Not IsNothing(editedParam) Then

            XmlObject(Of clsParameter).Save(editedParam)

            RaiseEvent ItemChanged(Me, EventArgs.Empty)
        End If

        RefreshItems()

    End Sub

    Private Sub ButtonDeleteSelectedParameter_Click(sender As Object, e As EventArgs) Handles ButtonDeleteSelectedParameter.Click

        ' This also reports failure when no row is selected, because DeleteSelectedItem then
        ' returns False.
        If DeleteSelectedItem() Then
            RaiseEvent ItemChanged(Me, EventArgs.Empty)
            MsgBox("Deletion successful.")
        Else
            MsgBox("Deletion failed.")
        End If

        RefreshItems()

    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub DataGridView1_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyUp
        If e.KeyCode = Keys.Delete Then
            ' The handler ignores its arguments, so Nothing is passed for both.
            ButtonDeleteSelectedParameter_Click(Nothing, Nothing)
        End If


    End Sub

#End Region

End Class
