''' <summary>
''' Lets the user pick parameters from all stored ones, minus those passed in as disabled, and
''' returns the picks as a list. ShowDialog loads the parameters, builds the dynpro filter choices
''' and then blocks on the modal dialog. The Load handler fills the grid once the form opens.
''' Select, double-click and select-all add rows to returnParameterList and clear _canceled before
''' closing. Closing any other way leaves _canceled True, so ShowDialog returns Nothing instead of
''' the list.
''' </summary>
Public Class FormParameterSelect
    ''' <summary>
    ''' Starts True so that closing the window without a selecting action counts as a cancel.
    ''' </summary>
    Dim _canceled As Boolean = True
    Dim parameters As List(Of clsParameter) = Nothing
    Private mDynProList As List(Of String) = Nothing
    Dim returnParameterList As List(Of clsParameter) = Nothing

    Public Function ShowDialog(pDisabledParameters As List(Of clsParameter)) As List(Of clsParameter)
        returnParameterList = New List(Of clsParameter)
        parameters = XmlObject(Of clsParameter).LoadAll()
        For Each disabledParameter In pDisabledParameters
            ' Matching is by GUID, so disabled entries are dropped even when they are different
            ' object instances from the freshly loaded ones.
            parameters.RemoveAll(Function(x) x.GUID = disabledParameter.GUID)
        Next

        mDynProList = New List(Of String)
        ' "Show All" is added first so that the combo box opens on the unfiltered view; each
        ' distinct dynpro text follows once, in load order.
        mDynProList.Add("Show All")

        For Each pPos In parameters
            If Not (mDynProList.Contains(pPos.ParameterDynpro.ToString)) Then
                mDynProList.Add(pPos.ParameterDynpro.ToString)
            End If
        Next
        Me.ComboBoxFilterByDynPro.DataSource = mDynProList

        MyBase.ShowDialog()
        If _canceled Then Return Nothing Else Return returnParameterList
    End Function

    Private Sub FormParameterSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshItems(parameters)
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        _canceled = True
        Me.Close()
    End Sub

    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSelect.Click
        Dim selectedItem = GetSelectedItem()

        If Not IsNothing(selectedItem) Then
            returnParameterList.Add(selectedItem)
            _canceled = False
            Me.Close()
        Else
            MsgBox("No Parameter selected.")
        End If
    End Sub

    Private Function GetSelectedItem() As clsParameter
        ' A full-row selection wins; otherwise the row of the first selected cell is used, so
        ' selecting just a cell still picks its parameter.
        If Not IsNothing(DataGridView1.SelectedRows) AndAlso DataGridView1.SelectedRows.Count > 0 Then
            Return CType(DataGridView1.SelectedRows(0).DataBoundItem, clsParameter)
        ElseIf Not IsNothing(DataGridView1.SelectedCells) AndAlso DataGridView1.SelectedCells.Count > 0 Then
            Dim rowIndex = DataGridView1.SelectedCells(0).RowIndex
            Return CType(DataGridView1.Rows(rowIndex).DataBoundItem, clsParameter)
        Else
            Return Nothing
        End If
    End Function


    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' RowIndex is -1 for the column header, so double-clicking a header neither selects nor
        ' closes.
        If e.RowIndex <> -1 Then
            Dim selParameter As clsParameter = CType(DataGridView1.Rows(e.RowIndex).DataBoundItem, clsParameter)
            If Not IsNothing(selParameter) Then
                returnParameterList.Add(selParameter)
            End If

            _canceled = False
            Me.Close()
        End If
    End Sub

    Private Sub ComboBoxFilterByDynPro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxFilterByDynPro.SelectedIndexChanged
        Dim selectedDynpro As String = ComboBoxFilterByDynPro.Text.ToString

        If selectedDynpro = "Show All" Then
            RefreshItems(parameters)
            Exit Sub
        End If

        ' Any entry other than "Show All" keeps only the parameters whose ParameterDynpro equals
        ' the combo text exactly.
        Dim filteredList As List(Of clsParameter) = parameters.FindAll(Function(x) x.ParameterDynpro = selectedDynpro)
        RefreshItems(filteredList)
    End Sub

    Private Sub RefreshItems(pParameters As List(Of clsParameter))
        With DataGridView1
            ' Bindings and DataSource are reset before the new list is assigned, so the grid
            ' rebuilds its rows and columns from that list.
            .DataBindings.Clear()
            .DataSource = Nothing
            .DataMember = Nothing
            .DataSource = pParameters
            .AutoResizeColumns()
        End With
    End Sub

    Private Sub ButtonSelectAll_Click(sender As Object, e As EventArgs) Handles ButtonSelectAll.Click
        If DataGridView1.RowCount > 0 Then
            ' Only rows currently shown are taken, so an active dynpro filter limits what
            ' select-all returns; an empty grid leads to the message instead of closing.
            For i = 0 To DataGridView1.Rows.Count - 1
                Dim currParamerer As clsParameter = CType(DataGridView1.Rows(i).DataBoundItem, clsParameter)
                returnParameterList.Add(currParamerer)
            Next
        End If

        If Not IsNothing(returnParameterList) AndAlso returnParameterList.Any Then
            _canceled = False
            Me.Close()
        Else
            MsgBox("No Parameters selected.")
        End If
    End Sub
End Class
