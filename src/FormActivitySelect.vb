''' <summary>
''' Shows a modal picker that lists the stored activities, minus any passed in as disabled, and
''' returns the chosen activity or Nothing. ShowDialog fills the grid and blocks on the base dialog.
''' The Select button or a cell double-click stores the choice, clears _canceled and closes the
''' form. ShowDialog then reads both fields. Cancel or the close box leaves _canceled True.
''' </summary>
Public Class FormActivitySelect

    ''' <summary>
    ''' Starts True so closing by the window's close box also returns Nothing.
    ''' </summary>
    Private _canceled As Boolean = True
    ''' <summary>
    ''' This is read only when _canceled is False, and both select handlers set the two together.
    ''' </summary>
    Private returnActivity As clsActivity = Nothing

    ''' <summary>
    ''' An empty list shows every stored activity.
    ''' </summary>
    Public Function ShowDialog(pDisabledActivities As List(Of clsActivity)) As clsActivity
        Dim activities As List(Of clsActivity) = XmlObject(Of clsActivity).LoadAll
        For Each disabledActivity In pDisabledActivities
            ' Matched by GUID, so every stored entry sharing a disabled GUID is hidden.
            activities.RemoveAll(Function(x) x.GUID = disabledActivity.GUID)
        Next
        DataGridView1.DataSource = activities
        ' This blocks until the form closes, so both fields are final by the next line.
        MyBase.ShowDialog()
        If _canceled Then
            Return Nothing
        Else
            Return returnActivity
        End If
    End Function

    Private Sub FormActivitySelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.AutoResizeColumns()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub

    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        Dim Activity = GetSelectedItem()
        If Not IsNothing(Activity) Then
            returnActivity = Activity
            _canceled = False
            Me.Close()
        Else
            MsgBox("No Activity selected.")
        End If
    End Sub

    ''' <summary>
    ''' A full row selection is preferred; otherwise the row of the first selected cell is used.
    ''' With no selection this returns Nothing, which ButtonSelect_Click reports with a message box.
    ''' </summary>
    Private Function GetSelectedItem() As clsActivity
        If Not IsNothing(DataGridView1.SelectedRows) AndAlso DataGridView1.SelectedRows.Count > 0 Then
            Return DataGridView1.SelectedRows(0).DataBoundItem
        ElseIf Not IsNothing(DataGridView1.SelectedCells) AndAlso DataGridView1.SelectedCells.Count > 0 Then
            Return DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).DataBoundItem
        Else
            Return Nothing
        End If
    End Function

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' RowIndex -1 is the header row; double-clicking a header must not pick an activity.
        If Not e.RowIndex = -1 Then
            returnActivity = DataGridView1.Rows(e.RowIndex).DataBoundItem
            _canceled = False
            Me.Close()
        End If
    End Sub
End Class
