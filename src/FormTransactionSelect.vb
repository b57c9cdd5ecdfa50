' Lets the user pick one stored transaction in a modal grid, leaving out any listed as disabled,
' and optionally create a new one on the spot. ShowDialog loads and filters the list, binds it,
' and blocks until a close handler runs. The Select button, a row double-click or the cancel
' button then set returnTransaction and _canceled before closing. Because _canceled starts True,
' closing the window any other way returns Nothing.
Imports System.Windows.Forms

Public Class FormTransactionSelect

    Private _canceled As Boolean = True
    Private returnTransaction As clsTransaction = Nothing
    Private transactions As List(Of clsTransaction) = Nothing

    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)

    ''' <summary>
    ''' Returns the chosen transaction, or Nothing when the dialog was dismissed without a
    ''' selection.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal pDisabledTransactions As List(Of clsTransaction)) As clsTransaction
        transactions = XmlObject(Of clsTransaction).LoadAll()

        ' Disabled entries are matched by GUID rather than by reference, so separately loaded
        ' copies of the same transaction are still removed.
        For Each transaction As clsTransaction In pDisabledTransactions
            transactions.RemoveAll(Function(x) x.GUID = transaction.GUID)
        Next

        DataGridViewTransactions.DataSource = transactions

        MyBase.ShowDialog()

        If _canceled Then
            Return Nothing
        Else
            Return returnTransaction
        End If
    End Function

    Private Sub FormTransactionSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        _canceled = True
        Close()
    End Sub

    Private Sub ButtonSelect_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        Dim transaction As clsTransaction = GetSelectedItem()
        If Not IsNothing(transaction) Then
            returnTransaction = transaction
            _canceled = False
            Close()
        Else
            MsgBox("No Transaction selected.")
        End If
    End Sub

    Private Function GetSelectedItem() As clsTransaction
        ' Whole-row selection is checked first; if only cells are selected, the row of the first
        ' selected cell is used instead.
        If Not IsNothing(DataGridViewTransactions.SelectedRows) AndAlso DataGridViewTransactions.SelectedRows.Count > 0 Then
            Return DataGridViewTransactions.SelectedRows(0).DataBoundItem
        ElseIf Not IsNothing(DataGridViewTransactions.SelectedCells) AndAlso DataGridViewTransactions.SelectedCells.Count > 0 Then
            Return DataGridViewTransactions.Rows(DataGridViewTransactions.SelectedCells(0).RowIndex).DataBoundItem
        Else
            Return Nothing
        End If
    End Function

    Private Sub DataGridViewTransactions_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridViewTransactions.CellDoubleClick
        ' A RowIndex of -1 is the column header, so double-clicking a header does not select
        ' anything.
        If e.RowIndex <> -1 Then
            returnTransaction = DataGridViewTransactions.Rows(e.RowIndex).DataBoundItem
            _canceled = False
            Close()
        End If
    End Sub

    Private Sub ButtonNewTransaction_Click(sender As Object, e As EventArgs) Handles ButtonNewTransaction.Click
        Dim formTransactionAlter As New FormTransactionAlter
        Dim transaction As clsTransaction = formTransactionAlter.ShowDialog(Nothing, True)
        formTransactionAlter.Dispose()
        If Not IsNothing(transaction) Then
            ' The new transaction is saved and appended to the bound list, and ItemChanged is
            ' raised only on this path.
            XmlObject(Of clsTransaction).Save(transaction)
            transactions.Add(transaction)
            RaiseEvent ItemChanged(Me, EventArgs.Empty)
        End If
        RefreshItems()
    End Sub

    Private Sub RefreshItems()
        With DataGridViewTransactions
            ' The same list object is rebound, so DataSource is cleared first to force the grid to
            ' redraw and show the appended item.
            .DataBindings.Clear()
            .DataSource = Nothing
            .DataMember = Nothing
            .DataSource = transactions
            .AutoResizeColumns()
        End With
    End Sub


End Class
