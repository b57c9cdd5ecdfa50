' A Windows Forms window that lists one kind of stored object in a grid and lets the user create,
' edit and delete entries. Show records the shared XmlListsDB and a prototype item whose runtime
' type decides which list, dialog and store are used. Load then calls RefreshItems, which fills
' DataGridView1 and restores the previous selection by GUID. New and Edit go through
' SetObjectForm, which opens the dialog matching the prototype's type, saves a returned object
' through XmlObject(Of T).Save and raises ItemChanged. Deletion goes through the prototype's
' Delete, and the grid is refreshed after every edit or delete.
Imports System.Runtime.CompilerServices

Public Class FormItemList
    ''' <summary>
    ''' Prototype instance whose exact runtime type selects the list and dialog; its LoadAll and
    ''' Delete are called late-bound, and RefreshItems dereferences it without a check, so Show must
    ''' set it before the form loads.
    ''' </summary>
    Private _item = Nothing
    Private _itemList = Nothing
    ''' <summary>
    ''' False until the first RefreshItems, which is the only call that reads the list passed in
    ''' through Show.
    ''' </summary>
    Private _isRefreshed As Boolean
    Friend _xmlObjectList As XmlListsDB
    Protected Friend Event ItemChanged(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' The list source is stored before the base Show fires Load; when pItem is Nothing, the title
    ''' and _item keep whatever they held before.
    ''' </summary>
    Public Overloads Sub Show(ByVal pItem As Object, ByVal pItemType As String, ByVal pObjectList As XmlListsDB)
        _xmlObjectList = pObjectList
        If Not IsNothing(pItem) Then
            Me.Text = pItemType
            _item = pItem
        End If
        Show()
    End Sub

    Private Sub FormItemList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshItems()
    End Sub

    Private Sub RefreshItems()
        ' The selection is read before the DataSource is replaced so it can be selected again
        ' among the rebound rows.
        Dim selectedItem = GetSelectedItem()
        Dim List As IEnumerable(Of Object) = Nothing
        ' The first load reads from the XmlListsDB handed to Show, or through LoadAll when it holds
        ' no list for the type. Every later refresh reloads through LoadAll on the item instance.
        If _isRefreshed Then
            List = _item.LoadAll()
        Else
            List = GetObjectList(_item)
            ' GetObjectList returns Nothing for types it does not map, such as clsGuiScripting or
            ' Sap.SapConfig, so those always load through LoadAll.
            If IsNothing(List) Then
                List = _item.LoadAll()
            End If
            _isRefreshed = True
        End If
        DataGridView1.DataSource = List

        If Not IsNothing(selectedItem) Then
            ' Rows are matched by GUID, not by reference, so a row is found even when the reloaded
            ' list holds a different instance with the same GUID; only the first cell of each
            ' matching row is selected.
            For i = 0 To List.Count - 1
                If List(i).GUID = selectedItem.GUID Then
                    DataGridView1.Rows(i).Cells(0).Selected = True
                End If
            Next
        End If

        DataGridView1.AutoResizeColumns()
        ' Editing in the grid is switched off; changes are made only through the dialogs opened by
        ' SetObjectForm.
        DataGridView1.ReadOnly = True
    End Sub

    ''' <summary>
    ''' A fully selected row wins; otherwise the row of the first selected cell is used, which
    ''' covers the cell-only selection RefreshItems makes. The result is the bound object, or
    ''' Nothing when nothing is selected.
    ''' </summary>
    Private Function GetSelectedItem()
        If Not IsNothing(DataGridView1.SelectedRows) AndAlso DataGridView1.SelectedRows.Count > 0 Then
            Return DataGridView1.SelectedRows(0).DataBoundItem
        ElseIf Not IsNothing(DataGridView1.SelectedCells) AndAlso DataGridView1.SelectedCells.Count > 0 Then
            Return DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).DataBoundItem
        Else
            Return Nothing
        End If
    End Function

    Private Function DeleteSelectedItem() As Boolean
        Dim selectedItem = GetSelectedItem()
        If Not IsNothing(selectedItem) Then
            ' The delete is asked of the prototype, not the selected object, and its Boolean
            ' result decides both the cascade below and the caller's message.
            Dim deleted As Boolean = _item.Delete(selectedItem)
            ' A web script's control elements are deleted one by one after the script itself.
            If deleted AndAlso selectedItem.GetType = GetType(clsWebScript) Then
                Dim webScript As clsWebScript = selectedItem
                For Each element In webScript.ControlElements
                    XmlObject(Of clsControlElement).Delete(element)
                Next
            End If
            Return deleted
        Else
            Return False
        End If
    End Function

    Private Sub ButtonNewItem_Click(sender As Object, e As EventArgs) Handles ButtonNewItem.Click
        ' Nothing with True tells the dialog to start a fresh object of the prototype's type.
        SetObjectForm(Nothing, True)
    End Sub

    Private Sub ButtonEditItem_Click(sender As Object, e As EventArgs) Handles ButtonEditItem.Click
        Dim selectedItem = GetSelectedItem()

        If IsNothing(selectedItem) Then
            MsgBox("No Item selected.")
        Else
            SetObjectForm(selectedItem, False)
        End If
    End Sub

    ''' <summary>
    ''' The grid is refreshed on failure too, so it matches the store; ItemChanged is raised only
    ''' when the delete succeeded.
    ''' </summary>
    Private Sub ButtonDeleteItem_Click(sender As Object, e As EventArgs) Handles ButtonDeleteItem.Click
        If DeleteSelectedItem() Then
            RaiseEvent ItemChanged(Me, EventArgs.Empty)
            RefreshItems()
            MsgBox("Deletion successful.")
        Else
            RefreshItems()
            MsgBox("Deletion failed.")
        End If
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click
        Me.Close()
    End Sub

    Private Sub DataGridView1_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyUp
        If e.KeyCode = Keys.Delete Then
            ' The Delete key reuses the button handler; it passes Nothing for both arguments
            ' because the handler does not read them.
            ButtonDeleteItem_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The dialog is chosen by the exact type of _item, not of pObject, so a new object can be
    ''' created when pObject is Nothing. Each dialog's ShowDialog returns the object to save or
    ''' Nothing, and only a non-Nothing result is saved. The Sap.SapConfig branch and unmatched
    ''' types open nothing but still refresh.
    ''' </summary>
    Private Sub SetObjectForm(pObject As Object, pIsNewObject As Boolean)
        If Not IsNothing(_item) Then
            Dim selectedItemType As Type = _item.GetType
            If selectedItemType = GetType(clsActivity) Then
                Dim form As New FormActivityAlter
                Dim activity As clsActivity = form.ShowDialog(pObject, pIsNewObject)
                If Not IsNothing(activity) Then
                    XmlObject(Of clsActivity).Save(activity)
                    RaiseEvent ItemChanged(Me, EventArgs.Empty)
                End If
            ElseIf selectedItemType = GetType(clsScanner) Then
                Dim form As New FormScannerAlter
                Dim Scanner As clsScanner = form.ShowDialog(pObject, pIsNewObject)
                If Not IsNothing(Scanner) Then
                    XmlObject(Of clsScanner).Save(Scanner)
                    RaiseEvent ItemChanged(Me, EventArgs.Empty)
                End If
            ElseIf selectedItemType = GetType(clsTransaction) Then
                Dim form As New FormTransactionAlter
                Dim Transaction As clsTransaction = form.ShowDialog(pObject, pIsNewObject)
                If Not IsNothing(Transaction) Then
                    XmlObject(Of clsTransaction).Save(Transaction)
                    RaiseEvent ItemChanged(Me, EventArgs.Empty)
                End If
            ElseIf selectedItemType = GetType(clsBatchInput) Then
                Dim form As New FormBatchInputAlter
                Dim BatchInput As clsBatchInput = form.ShowDialog(pObject, pIsNewObject)
                If Not IsNothing(BatchInput) Then
                    XmlObject(Of clsBatchInput).Save(BatchInput)
                    RaiseEvent ItemChanged(Me, EventArgs.Empty)
                End If
            ElseIf selectedItemType = GetType(clsTrigger) Then
                Dim form As New FormTriggerAlter
                Dim Trigger As clsTrigger = form.ShowDialog(pObject, pIsNewObject)
                If Not IsNothing(Trigger) Then
                    XmlObject(Of clsTrigger).Save(Trigger)
                    RaiseEvent ItemChanged(Me, EventArgs.Empty)
                End If
            ElseIf selectedItemType = GetType(clsWebScript) Then
                Dim form As New FormWebScriptAlter
                Dim WebScript As clsWebScript = form.ShowDialog(pObject, pIsNewObject)
                If Not IsNothing(WebScript) Then
                    XmlObject(Of clsWebScript).Save(WebScript)
                End If
                ' Unlike the other branches, web scripts raise ItemChanged whether or not the
                ' dialog returned an object.
                RaiseEvent ItemChanged(Me, EventArgs.Empty)

            ElseIf selectedItemType = GetType(clsScript) Then
                Dim form As New FormPowerShellScriptAlter
                Dim psScript As clsScript = form.ShowDialog(pObject, pIsNewObject, Nothing)
                If Not IsNothing(psScript) Then
                    XmlObject(Of clsScript).Save(psScript)
                    RaiseEvent ItemChanged(Me, EventArgs.Empty)
                End If
            ElseIf selectedItemType = GetType(clsBarcode) Then
                Dim form As New FormBarcodeAlter
                Dim barcode As clsBarcode = form.ShowDialog(pObject, pIsNewObject)
                If Not IsNothing(barcode) Then
                    XmlObject(Of clsBarcode).Save(barcode)
                    RaiseEvent ItemChanged(Me, EventArgs.Empty)
                End If
            ElseIf selectedItemType = GetType(clsBlePoint) Then
                Dim form As New FormBlePointAlter
                Dim blePoint As clsBlePoint = form.ShowDialog(pObject, pIsNewObject)
                If Not IsNothing(blePoint) Then
                    XmlObject(Of clsBlePoint).Save(blePoint)
                    RaiseEvent ItemChanged(Me, EventArgs.Empty)
                End If
            ElseIf selectedItemType = GetType(clsBeacon) Then
                Dim form As New FormBeaconAlter
                Dim beacon As clsBeacon = form.ShowDialog(pObject, pIsNewObject)
                If Not IsNothing(beacon) Then
                    XmlObject(Of clsBeacon).Save(beacon)
                    RaiseEvent ItemChanged(Me, EventArgs.Empty)
                End If
            ElseIf selectedItemType = GetType(clsGuiScripting) Then
                Dim form As New FormGuiScriptingAlter
                Dim GuiScripting As clsGuiScripting = form.ShowDialog(pObject, pIsNewObject)
                If Not IsNothing(GuiScripting) Then
                    XmlObject(Of clsGuiScripting).Save(GuiScripting)
                    RaiseEvent ItemChanged(Me, EventArgs.Empty)
                End If
            ElseIf selectedItemType = GetType(clsParameter) Then
                Dim form As New FormParameterAlter
                Dim parameter As clsParameter = form.ShowDialog(pObject, pIsNewObject)
                If Not IsNothing(parameter) Then
                    XmlObject(Of clsParameter).Save(parameter)
                    RaiseEvent ItemChanged(Me, EventArgs.Empty)
                End If
            ElseIf selectedItemType = GetType(Sap.SapConfig) Then
            End If
            ' With _isRefreshed already True, this reloads through LoadAll, so a just-saved object
            ' shows in the grid.
            RefreshItems()
        End If
    End Sub

    ''' <summary>
    ''' Maps the exact runtime type of pObject to the matching collection in _xmlObjectList, and
    ''' returns Nothing for any other type; _xmlObjectList must already be set through Show.
    ''' </summary>
    Public Function GetObjectList(pObject As Object) As IEnumerable(Of Object)
        Dim Type As Type = pObject.GetType
        If Type = GetType(clsActivity) Then
            Return _xmlObjectList.Activities
        ElseIf Type = GetType(clsScanner) Then
            Return _xmlObjectList.Scanners
        ElseIf Type = GetType(clsTransaction) Then
            Return _xmlObjectList.Transactions
        ElseIf Type = GetType(clsBatchInput) Then
            Return _xmlObjectList.BatchInputs
        ElseIf Type = GetType(clsTrigger) Then
            Return _xmlObjectList.Triggers
        ElseIf Type = GetType(clsWebScript) Then
            Return _xmlObjectList.WebScripts
        ElseIf Type = GetType(clsScript) Then
            Return _xmlObjectList.PowerShellScripts
        ElseIf Type = GetType(clsBarcode) Then
            Return _xmlObjectList.Barcodes
        ElseIf Type = GetType(clsParameter) Then
            Return _xmlObjectList.Parameters
        ElseIf Type = GetType(clsBlePoint) Then
            Return _xmlObjectList.BlePoints
        ElseIf Type = GetType(clsBeacon) Then
            Return _xmlObjectList.Beacons
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Finds the smallest n, starting at 1, such that "Login Config" joined directly to n (no
    ''' space) is not the ConfigName of any stored Sap.SapConfig.
    ''' </summary>
    Private Function SetNewName() As String
        Dim allConfigs As List(Of Sap.SapConfig) = XmlObject(Of Sap.SapConfig).LoadAll()
        Dim baseName As String = "Login Config"
        Dim nextNumber As Integer = 1
        For i = 0 To allConfigs.Count - 1
            If baseName & nextNumber.ToString = allConfigs(i).ConfigName Then
                nextNumber = nextNumber + 1
                ' Setting i to -1 makes Next bring it back to 0, so the scan restarts after each
                ' increment and the order of the list does not matter. With names "Login Config2"
                ' then "Login Config1": "Login Config1" matches at i=1, n becomes 2; the rescan
                ' matches "Login Config2" at i=0, n becomes 3; a final clean pass returns "Login
                ' Config3".
                i = -1
            End If
        Next
        Return baseName & nextNumber.ToString()
    End Function

End Class
