''' <summary>
''' Dialog for editing one activity: its name and comment, plus its transactions, triggers, command
''' barcodes and BLE points. The grids are bound straight to the activity's lists, so add, remove
''' and edit change those lists in place; Cancel in ShowDialog puts the lists back as they were.
''' </summary>
Public Class FormActivityAlter
    ''' <summary>
    ''' The activity being edited; every grid, add, remove and edit handler works on its lists. It
    ''' stays Nothing when ShowDialog gets no activity and pNewActivity is False.
    ''' </summary>
    Private _activity As clsActivity = Nothing
    ''' <summary>
    ''' Starts True and only ButtonSave_Click sets it False, so ShowDialog and Show treat any other
    ''' way of closing the form as a cancel.
    ''' </summary>
    Private _canceled As Boolean = True
    ''' <summary>
    ''' Set only by Show. When True, ButtonSave_Click writes the activity to the XML store itself,
    ''' because a caller of Show gets its result back before the user can press Save.
    ''' </summary>
    Private _show As Boolean = False
    ''' <summary>
    ''' Raised by ButtonSave_Click just before the form closes, in both the ShowDialog and the Show
    ''' path, so listeners learn that an activity was saved.
    ''' </summary>
    Protected Friend Event ItemChanged(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Fills the form from pActivity, or builds a fresh activity with a default name and comment
    ''' when pNewActivity is True, and shows it modally. It returns the updated activity after Save,
    ''' or Nothing after any other close. When pNewActivity is True, pActivity is ignored.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal pActivity As clsActivity, Optional ByVal pNewActivity As Boolean = False) As clsActivity
        If Not pNewActivity Then
            If Not IsNothing(pActivity) Then
                _activity = pActivity
                RichTextBoxActivityName.Text = _activity.ActivityName
                RichTextBoxComment.Text = _activity.Comment
                ' Binding the activity's own lists means the grids and the add and remove handlers
                ' share one list for each kind of item.
                DataGridViewTransactions.DataSource = _activity.Transactions
                DataGridViewTriggers.DataSource = _activity.Triggers
                DataGridViewBarcodes.DataSource = _activity.Barcodes
                DataGridViewBlePoints.DataSource = _activity.Blepoints

            End If
        Else
            ' A new activity is not stored here; the caller gets it back after Save and decides
            ' what to do with it.
            _activity = New clsActivity
            ' The default comment records the creation time in HH:mm:ss dd.MM.yyyy form and the
            ' Windows user name.
            RichTextBoxComment.Text = "Created " + Now.ToString("HH:mm:ss dd.MM.yyyy") + " " + Environment.UserName
            ' Loads every stored activity so that the default name can avoid names already in use.
            Dim lActivities = XmlObject(Of clsActivity).LoadAll
            Dim lNewActivity As String = "Activity"
            Dim lNrNewActivity As Integer = 1
            ' Finds the lowest "ActivityN" not yet taken. Each match raises N and sets index to
            ' -1, which Next turns into 0, so the scan starts over. With stored names Activity2
            ' and Activity1, Activity1 matches at index 1, so N becomes 2 and the scan restarts.
            ' Activity2 then matches at index 0, so N becomes 3. A full pass finds no Activity3,
            ' so that is the name. The loop ends because each restart raises N and the list is
            ' finite.
            For index = 0 To lActivities.Count - 1
                If lNewActivity & lNrNewActivity.ToString = lActivities(index).ActivityName Then
                    lNrNewActivity += 1
                    index = -1
                End If
            Next
            RichTextBoxActivityName.Text = lNewActivity & lNrNewActivity.ToString
        End If

        ' Add and remove change the activity's own lists, so Cancel puts these copies back.
        Dim lTransactions = _activity?.Transactions.ToList()
        ' ToList builds new lists that hold the same item objects, so a restore undoes adds and
        ' removes but not changes made inside an item by an edit dialog. When _activity is Nothing
        ' these snapshots are Nothing too.
        Dim lTriggers = _activity?.Triggers.ToList()
        Dim lBarcodes = _activity?.Barcodes.ToList()
        Dim lBlePoints = _activity?.Blepoints.ToList()
        ' Blocks until the form closes. Load runs RefreshItems first, which rebinds the grids to
        ' the activity's lists.
        MyBase.ShowDialog()

        ' The dialog has closed by now. _canceled starts True and only the Save button clears it,
        ' so closing with Cancel or the window's close box returns Nothing and leaves the
        ' activity as it was.
        If Not IsNothing(_activity) And Not (_canceled) Then
            _activity.ActivityName = RichTextBoxActivityName.Text
            _activity.Comment = RichTextBoxComment.Text
            ' After RefreshItems each grid's DataSource is the activity's own list, so these
            ' assignments store back the same lists that add and remove already changed.
            _activity.Transactions = DataGridViewTransactions.DataSource
            _activity.Triggers = DataGridViewTriggers.DataSource
            _activity.Barcodes = DataGridViewBarcodes.DataSource
            _activity.Blepoints = DataGridViewBlePoints.DataSource
            Return _activity
        Else
            If Not IsNothing(_activity) Then
                ' Puts back the snapshots taken before the form opened, dropping every add and
                ' remove made while it was open. Items created with the Add New buttons stay in
                ' the XML store.
                _activity.Transactions = lTransactions
                _activity.Triggers = lTriggers
                _activity.Barcodes = lBarcodes
                _activity.Blepoints = lBlePoints
            End If
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Sets up the form the same way as ShowDialog, but shows it without blocking and marks _show
    ''' so that Save stores the activity in the XML store itself.
    ''' </summary>
    Public Overloads Function Show(ByVal pActivity As clsActivity, Optional ByVal pNewActivity As Boolean = False) As clsActivity
        _show = True
        If Not pNewActivity Then
            If Not IsNothing(pActivity) Then
                _activity = pActivity
                RichTextBoxActivityName.Text = _activity.ActivityName
                RichTextBoxComment.Text = _activity.Comment
                DataGridViewTransactions.DataSource = _activity.Transactions
                DataGridViewTriggers.DataSource = _activity.Triggers
                DataGridViewBarcodes.DataSource = _activity.Barcodes
                DataGridViewBlePoints.DataSource = _activity.Blepoints

            End If
        Else
            _activity = New clsActivity
            RichTextBoxComment.Text = "Created " + Now.ToString("HH:mm:ss dd.MM.yyyy") + " " + Environment.UserName
            Dim lActivities = XmlObject(Of clsActivity).LoadAll
            Dim lNewActivity As String = "Activity"
            Dim lNrNewActivity As Integer = 1
            For index = 0 To lActivities.Count - 1
                If lNewActivity & lNrNewActivity.ToString = lActivities(index).ActivityName Then
                    lNrNewActivity += 1
                    index = -1
                End If
            Next
            RichTextBoxActivityName.Text = lNewActivity & lNrNewActivity.ToString
        End If

        ' Show returns as soon as the form appears, before the user can click anything. The check
        ' below therefore sees _canceled as it stood before this call, which on a fresh form is
        ' True, so the method returns Nothing.
        MyBase.Show()

        If Not IsNothing(_activity) And Not (_canceled) Then
            _activity.ActivityName = RichTextBoxActivityName.Text
            _activity.Comment = RichTextBoxComment.Text
            _activity.Transactions = DataGridViewTransactions.DataSource
            _activity.Triggers = DataGridViewTriggers.DataSource
            _activity.Barcodes = DataGridViewBarcodes.DataSource
            _activity.Blepoints = DataGridViewBlePoints.DataSource
            Return _activity
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Binds all four grids once the form's controls exist, after ShowDialog or Show has set
    ''' _activity.
    ''' </summary>
    Private Sub FormActivityAlter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshItems()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        ' With _canceled True, ShowDialog returns Nothing to its caller and restores the list
        ' snapshots.
        _canceled = True
        MyBase.Close()
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        ' Only the Show path stores the activity here. In the ShowDialog path, ShowDialog itself
        ' copies the fields back after the form closes and leaves storage to its caller.
        If _show Then
            _activity.ActivityName = RichTextBoxActivityName.Text
            _activity.Comment = RichTextBoxComment.Text
            _activity.Transactions = DataGridViewTransactions.DataSource
            _activity.Triggers = DataGridViewTriggers.DataSource
            _activity.Barcodes = DataGridViewBarcodes.DataSource
            _activity.Blepoints = DataGridViewBlePoints.DataSource
            XmlObject(Of clsActivity).Save(_activity)
        End If

        ' The event fires before _canceled is cleared and before the form closes.
        RaiseEvent ItemChanged(Me, System.EventArgs.Empty)
        ' Clearing this flag is what makes ShowDialog keep the edits instead of restoring the
        ' snapshots.
        _canceled = False
        MyBase.Close()
    End Sub

    ''' <summary>
    ''' Returns the bound clsTransaction of the first selected row. When only cells are selected, it
    ''' uses the row of the first selected cell, so a single clicked cell also counts. It returns
    ''' Nothing when nothing is selected. The other three GetSelected functions work the same way on
    ''' their own grids.
    ''' </summary>
    Private Function GetSelectedTransaction() As clsTransaction
        If Not IsNothing(DataGridViewTransactions.SelectedRows) AndAlso DataGridViewTransactions.SelectedRows.Count > 0 Then
            Return DataGridViewTransactions.SelectedRows(0).DataBoundItem
        ElseIf Not IsNothing(DataGridViewTransactions.SelectedCells) AndAlso DataGridViewTransactions.SelectedCells.Count > 0 Then
            Return DataGridViewTransactions.Rows(DataGridViewTransactions.SelectedCells(0).RowIndex).DataBoundItem
        Else
            Return Nothing
        End If
    End Function

    Private Function GetSelectedTrigger() As clsTrigger
        If Not IsNothing(DataGridViewTriggers.SelectedRows) AndAlso DataGridViewTriggers.SelectedRows.Count > 0 Then
            Return DataGridViewTriggers.SelectedRows(0).DataBoundItem
        ElseIf Not IsNothing(DataGridViewTriggers.SelectedCells) AndAlso DataGridViewTriggers.SelectedCells.Count > 0 Then
            Return DataGridViewTriggers.Rows(DataGridViewTriggers.SelectedCells(0).RowIndex).DataBoundItem
        Else
            Return Nothing
        End If
    End Function

    Private Function GetSelectedBarcode() As clsBarcode
        If Not IsNothing(DataGridViewBarcodes.SelectedRows) AndAlso DataGridViewBarcodes.SelectedRows.Count > 0 Then
            Return DataGridViewBarcodes.SelectedRows(0).DataBoundItem
        ElseIf Not IsNothing(DataGridViewBarcodes.SelectedCells) AndAlso DataGridViewBarcodes.SelectedCells.Count > 0 Then
            Return DataGridViewBarcodes.Rows(DataGridViewBarcodes.SelectedCells(0).RowIndex).DataBoundItem
        Else
            Return Nothing
        End If
    End Function

    Private Function GetSelectedBlePoint() As clsBlePoint
        If Not IsNothing(DataGridViewBlePoints.SelectedRows) AndAlso DataGridViewBlePoints.SelectedRows.Count > 0 Then
            Return DataGridViewBlePoints.SelectedRows(0).DataBoundItem
        ElseIf Not IsNothing(DataGridViewBlePoints.SelectedCells) AndAlso DataGridViewBlePoints.SelectedCells.Count > 0 Then
            Return DataGridViewBlePoints.Rows(DataGridViewBlePoints.SelectedCells(0).RowIndex).DataBoundItem
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Removes the first list item equal to the selection. Remove returns False when nothing is
    ''' selected or when the item is not in the list, and the Remove button reports that as a
    ''' failure. The other three Delete functions follow the same rule.
    ''' </summary>
    Private Function DeleteSelectedTransaction() As Boolean
        Dim lTransaction As clsTransaction = (GetSelectedTransaction())
        If (_activity.Transactions.Remove(lTransaction)) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function DeleteSelectedTrigger() As Boolean
        Dim lTrigger As clsTrigger = (GetSelectedTrigger())
        If (_activity.Triggers.Remove(lTrigger)) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function DeleteSelectedBarcode() As Boolean
        Dim lBarcode As clsBarcode = (GetSelectedBarcode())
        If (_activity.Barcodes.Remove(lBarcode)) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function DeleteSelectedBlePoint() As Boolean
        Dim lBlePoint As clsBlePoint = (GetSelectedBlePoint())
        If (_activity.Blepoints.Remove(lBlePoint)) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Lets the user pick an existing transaction. The selection dialog receives the grid's current
    ''' list, or an empty list when the grid has no source.
    ''' </summary>
    Private Sub ButtonAddTransaction_Click(sender As Object, e As EventArgs) Handles ButtonAddTransaction.Click
        Dim lFormTransactionSelect As FormTransactionSelect = New FormTransactionSelect()
        Dim lTransactions As List(Of clsTransaction)
        If Not IsNothing(DataGridViewTransactions.DataSource) Then
            lTransactions = DataGridViewTransactions.DataSource
        Else
            lTransactions = New List(Of clsTransaction)
        End If

        Dim lTransaction As clsTransaction = lFormTransactionSelect.ShowDialog(lTransactions)
        lFormTransactionSelect.Dispose()
        If Not IsNothing(lTransaction) Then

            ' The grid is bound to this same list, but a plain List raises no change notice, so
            ' only RefreshItems below makes the new row appear.
            _activity.Transactions.Add(lTransaction)
        End If
        RefreshItems()
    End Sub

    Private Sub ButtonAddTriger_Click(sender As Object, e As EventArgs) Handles ButtonAddTriger.Click
        Dim lFormTriggerSelect As FormTriggerSelect = New FormTriggerSelect()
        Dim lTriggers As List(Of clsTrigger)
        If Not IsNothing(DataGridViewTriggers.DataSource) Then
            lTriggers = DataGridViewTriggers.DataSource
        Else
            lTriggers = New List(Of clsTrigger)
        End If

        ' Handled the same way as transactions: the picked trigger is added to the activity's list
        ' and the grid is rebound.
        Dim lTrigger As clsTrigger = lFormTriggerSelect.ShowDialog(lTriggers)
        lFormTriggerSelect.Dispose()
        If Not IsNothing(lTrigger) Then

            _activity.Triggers.Add(lTrigger)
        End If
        RefreshItems()
    End Sub

    Private Sub ButtonAddBarcode_Click(sender As Object, e As EventArgs) Handles ButtonAddBarcode.Click
        Dim lFormBarcodeSelect As FormBarcodeSelect = New FormBarcodeSelect()
        Dim lBarcodes As List(Of clsBarcode)
        If Not IsNothing(DataGridViewBarcodes.DataSource) Then
            lBarcodes = DataGridViewBarcodes.DataSource
        Else
            lBarcodes = New List(Of clsBarcode)
        End If

        ' Handled the same way as transactions: the picked barcode is added to the activity's list
        ' and the grid is rebound.
        Dim lBarcode As clsBarcode = lFormBarcodeSelect.ShowDialog(lBarcodes)
        lFormBarcodeSelect.Dispose()
        If Not IsNothing(lBarcode) Then

            _activity.Barcodes.Add(lBarcode)
        End If
        RefreshItems()
    End Sub

    Private Sub ButtonAddBlePont_Click(sender As Object, e As EventArgs) Handles ButtonAddBlePont.Click
        Dim lFormBlePointSelect As FormBlePointSelect = New FormBlePointSelect()
        Dim lBlePoints As List(Of clsBlePoint)
        If Not IsNothing(DataGridViewBlePoints.DataSource) Then
            lBlePoints = DataGridViewBlePoints.DataSource
        Else
            lBlePoints = New List(Of clsBlePoint)
        End If

        ' Handled the same way as transactions: the picked BLE point is added to the activity's
        ' list and the grid is rebound.
        Dim lBlePoint As clsBlePoint = lFormBlePointSelect.ShowDialog(lBlePoints)
        lFormBlePointSelect.Dispose()
        If Not IsNothing(lBlePoint) Then

            _activity.Blepoints.Add(lBlePoint)
        End If
        RefreshItems()
    End Sub

    ''' <summary>
    ''' Opens the transaction editor on the selected item. The returned object replaces the list
    ''' entry only when it equals the selected one. Afterwards the selected transaction is written
    ''' to the XML store whether the editor returned an object or Nothing.
    ''' </summary>
    Private Sub ButtonEditTransaction_Click(sender As Object, e As EventArgs) Handles ButtonEditTransaction.Click
        Dim lTransaction As clsTransaction = GetSelectedTransaction()
        If Not IsNothing(lTransaction) Then
            Dim lFormTransactionAlter As FormTransactionAlter = New FormTransactionAlter
            Dim lNewTransaction As clsTransaction = lFormTransactionAlter.ShowDialog(lTransaction, False)
            lFormTransactionAlter.Dispose()
            ' And evaluates both sides, but lTransaction is known not to be Nothing here, so
            ' Equals can be called even when the editor returns Nothing.
            If Not IsNothing(lNewTransaction) = True And lTransaction.Equals(lNewTransaction) Then
                Dim lIndex As Integer = _activity.Transactions.IndexOf(lTransaction)
                If lIndex > -1 Then
                    _activity.Transactions.Item(lIndex) = lNewTransaction
                    RefreshItems()
                End If

            End If
            If Not IsNothing(lTransaction) Then
                XmlObject(Of clsTransaction).Save(lTransaction)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Follows the same replace rule as transactions. Here the store write happens only when the
    ''' editor returned an object, and it writes the selected trigger rather than the returned one.
    ''' </summary>
    Private Sub ButtonEditTrigger_Click(sender As Object, e As EventArgs) Handles ButtonEditTrigger.Click
        Dim lTrigger As clsTrigger = GetSelectedTrigger()
        If Not IsNothing(lTrigger) Then
            Dim lFormTriggerAlter As FormTriggerAlter = New FormTriggerAlter
            Dim lNewTrigger As clsTrigger = lFormTriggerAlter.ShowDialog(lTrigger, False)
            lFormTriggerAlter.Dispose()
            If Not IsNothing(lNewTrigger) = True And lTrigger.Equals(lNewTrigger) Then
                Dim lIndex As Integer = _activity.Triggers.IndexOf(lTrigger)
                If lIndex > -1 Then
                    _activity.Triggers.Item(lIndex) = lNewTrigger
                    RefreshItems()
                End If

            End If
            If Not IsNothing(lNewTrigger) Then
                XmlObject(Of clsTrigger).Save(lTrigger)
            End If
        End If

    End Sub

    Private Sub ButtonEditBarcode_Click(sender As Object, e As EventArgs) Handles ButtonEditBarcode.Click
        Dim lBarcode As clsBarcode = GetSelectedBarcode()
        If Not IsNothing(lBarcode) Then
            Dim lFormBarcodeAlter As FormBarcodeAlter = New FormBarcodeAlter
            ' Follows the same replace rule as transactions, and the selected barcode is written
            ' to the store whatever the editor returned.
            Dim lNewBarcode As clsBarcode = lFormBarcodeAlter.ShowDialog(lBarcode, False)
            lFormBarcodeAlter.Dispose()
            If Not IsNothing(lNewBarcode) = True And lBarcode.Equals(lNewBarcode) Then
                Dim lIndex As Integer = _activity.Barcodes.IndexOf(lBarcode)
                If lIndex > -1 Then
                    _activity.Barcodes.Item(lIndex) = lNewBarcode
                    RefreshItems()
                End If

            End If
            If Not IsNothing(lBarcode) Then
                XmlObject(Of clsBarcode).Save(lBarcode)
            End If
        End If

    End Sub

    Private Sub ButtonEditBlePoint_Click(sender As Object, e As EventArgs) Handles ButtonEditBlePoint.Click
        Dim lBlePoint As clsBlePoint = GetSelectedBlePoint()
        If Not IsNothing(lBlePoint) Then
            Dim lFormBlePointAlter As FormBlePointAlter = New FormBlePointAlter
            ' Follows the same replace rule as transactions, and the selected BLE point is written
            ' to the store whatever the editor returned.
            Dim lNewBlePoint As clsBlePoint = lFormBlePointAlter.ShowDialog(lBlePoint, False)
            lFormBlePointAlter.Dispose()
            If Not IsNothing(lNewBlePoint) = True And lBlePoint.Equals(lNewBlePoint) Then
                Dim lIndex As Integer = _activity.Blepoints.IndexOf(lBlePoint)
                If lIndex > -1 Then
                    _activity.Blepoints.Item(lIndex) = lNewBlePoint
                    RefreshItems()
                End If

            End If
            If Not IsNothing(lBlePoint) Then
                XmlObject(Of clsBlePoint).Save(lBlePoint)
            End If

        End If
    End Sub

    Private Sub ButtonRemoveTransaction_Click(sender As Object, e As EventArgs) Handles ButtonRemoveTransaction.Click
        ' Refreshes in both branches so the grid matches the list even after a failed remove.
        If (DeleteSelectedTransaction()) Then
            RefreshItems()
            MsgBox("Removed successfully.")
        Else
            RefreshItems()
            MsgBox("Remove failed.")
        End If
    End Sub

    Private Sub ButtonRemoveTrigger_Click(sender As Object, e As EventArgs) Handles ButtonRemoveTrigger.Click
        If (DeleteSelectedTrigger()) Then
            RefreshItems()
            MsgBox("Removed successfully.")
        Else
            RefreshItems()
            MsgBox("Remove failed.")
        End If
    End Sub

    Private Sub ButtonRemoveBarcode_Click(sender As Object, e As EventArgs) Handles ButtonRemoveBarcode.Click
        If (DeleteSelectedBarcode()) Then
            RefreshItems()
            MsgBox("Removed successfully.")
        Else
            RefreshItems()
            MsgBox("Remove failed.")
        End If
    End Sub

    Private Sub ButtonRemoveBlePoint_Click(sender As Object, e As EventArgs) Handles ButtonRemoveBlePoint.Click
        If (DeleteSelectedBlePoint()) Then
            RefreshItems()
            MsgBox("Removed successfully.")
        Else
            RefreshItems()
            MsgBox("Remove failed.")
        End If
    End Sub

    ''' <summary>
    ''' A List(Of T) raises no change notifications, and assigning the same list again may leave a
    ''' grid unchanged. Each grid is therefore first unbound, then bound to the activity's current
    ''' list, which shows adds, removes and replaced items. Load, every add, remove and edit, and
    ''' each tab change all go through here.
    ''' </summary>
    Private Sub RefreshItems()
        With DataGridViewTransactions
            .DataBindings.Clear()
            .DataSource = Nothing
            .DataMember = Nothing
            .DataSource = _activity.Transactions
            .AutoResizeColumns()
        End With

        With DataGridViewTriggers
            .DataBindings.Clear()
            .DataSource = Nothing
            .DataMember = Nothing
            .DataSource = _activity.Triggers
            .AutoResizeColumns()
        End With

        With DataGridViewBarcodes
            .DataBindings.Clear()
            .DataSource = Nothing
            .DataMember = Nothing
            .DataSource = _activity.Barcodes
            .AutoResizeColumns()
        End With

        With DataGridViewBlePoints
            .DataBindings.Clear()
            .DataSource = Nothing
            .DataMember = Nothing
            .DataSource = _activity.Blepoints
            .AutoResizeColumns()
        End With
    End Sub

    ''' <summary>
    ''' Rebinds on each tab change, so a grid shows its list's current contents when its tab is
    ''' opened.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControlBlePonts.SelectedIndexChanged
        RefreshItems()
    End Sub

    ''' <summary>
    ''' Creates a transaction with the editor, writes it to the XML store at once, then adds it to
    ''' the activity. A later Cancel of this form removes it from the activity but not from the
    ''' store.
    ''' </summary>
    Private Sub ButtonAddNewTransaction_Click(sender As Object, e As EventArgs) Handles ButtonAddNewTransaction.Click
        Dim lFormTransactionAlter As FormTransactionAlter = New FormTransactionAlter
        Dim lTransaction As clsTransaction = lFormTransactionAlter.ShowDialog(Nothing, True)
        lFormTransactionAlter.Dispose()
        If Not IsNothing(lTransaction) Then
            XmlObject(Of clsTransaction).Save(lTransaction)
            _activity.Transactions.Add(lTransaction)
        End If
        RefreshItems()
    End Sub

    Private Sub ButtonAddNewTrigger_Click(sender As Object, e As EventArgs) Handles ButtonAddNewTrigger.Click
        Dim lFormTriggerAlter As FormTriggerAlter = New FormTriggerAlter
        ' Works like the transaction version: the new trigger is stored first, then added to the
        ' activity.
        Dim lTrigger As clsTrigger = lFormTriggerAlter.ShowDialog(Nothing, True)
        lFormTriggerAlter.Dispose()
        If Not IsNothing(lTrigger) Then
            XmlObject(Of clsTrigger).Save(lTrigger)
            _activity.Triggers.Add(lTrigger)
        End If
        RefreshItems()
    End Sub

    Private Sub ButtonAddNewBarcode_Click(sender As Object, e As EventArgs) Handles ButtonAddNewBarcode.Click
        Dim lFormBarcodeAlter As FormBarcodeAlter = New FormBarcodeAlter
        ' Works like the transaction version: the new barcode is stored first, then added to the
        ' activity.
        Dim lBarcode As clsBarcode = lFormBarcodeAlter.ShowDialog(Nothing, True)
        lFormBarcodeAlter.Dispose()
        If Not IsNothing(lBarcode) Then
            XmlObject(Of clsBarcode).Save(lBarcode)
            _activity.Barcodes.Add(lBarcode)
        End If
        RefreshItems()
    End Sub

    Private Sub ButtonAddNewBlePoint_Click(sender As Object, e As EventArgs) Handles ButtonAddNewBlePoint.Click
        Dim lFormBlePointAlter As FormBlePointAlter = New FormBlePointAlter
        ' Works like the transaction version: the new BLE point is stored first, then added to the
        ' activity, and the grid is rebound either way.
        Dim lBlePoint As clsBlePoint = lFormBlePointAlter.ShowDialog(Nothing, True)
        lFormBlePointAlter.Dispose()
        If Not IsNothing(lBlePoint) Then
            XmlObject(Of clsBlePoint).Save(lBlePoint)
            _activity.Blepoints.Add(lBlePoint)
        End If
        RefreshItems()
    End Sub

End Class
