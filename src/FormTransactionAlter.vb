''' <summary>
''' Edits one clsTransaction in a form: the caller passes a transaction, or asks for a new one, to
''' ShowDialog or Show. These fill the name, comment and type controls, and for a new item they
''' derive an unused default name. While the form is open, the type combo and the select, validation
''' and message-handling buttons write straight into the shared _transaction field through child
''' dialogs. Save clears _canceled, but the form stays open and opens the validation dialog while no
''' valid patterns exist. After the modal dialog closes, ShowDialog returns the edited transaction,
''' or puts back the captured references and returns Nothing when canceled.
''' </summary>
Public Class FormTransactionAlter
    ''' <summary>
    ''' The object under edit; every handler reads or writes it, so it must be assigned before
    ''' ShowDialog or Show changes the combo's selection.
    ''' </summary>
    Private _transaction As clsTransaction = Nothing
    ''' <summary>
    ''' Starts True and only Save sets it False, so closing the window any other way counts as a
    ''' cancel.
    ''' </summary>
    Private _canceled As Boolean = True
    ''' <summary>
    ''' Set only by Show; it makes Save write the transaction to storage itself.
    ''' </summary>
    Private _show As Boolean = False
    ''' <summary>
    ''' Raised on every Save click, before the validation check decides whether the form closes.
    ''' </summary>
    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)

    Private Sub FormTransactionAlter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Nothing will go here!
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        ' Marks the result as canceled even after an earlier Save click, so ShowDialog then
        ' restores the captured references.
        _canceled = True
        Me.Close()
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        ' Only the Show path copies and stores here; ShowDialog instead copies the text controls
        ' after its dialog closes and returns the object.
        If _show Then
            _transaction.TransactionName = RichTextBoxTransactionName.Text
            _transaction.TransactionTypeString = ComboBoxTransactionType.Text
            _transaction.Comment = RichTextBoxComment.Text
            XmlObject(Of clsTransaction).Save(_transaction)
        End If

        RaiseEvent ItemChanged(Me, EventArgs.Empty)
        _canceled = False

        ' With no valid patterns, the user is sent to the validation dialog and the form stays
        ' open; _canceled is already False, so closing afterwards still gives a saved result.
        If _transaction.RegExValids.Count = 0 Then
            MsgBox("Please maintain the Value Validation")
            ButtonValueValidation_Click()
        Else
            Me.Close()
        End If

    End Sub

    Private Sub ButtonValueValidation_Click(sender As Object, e As EventArgs) Handles ButtonValueValidation.Click
        ButtonValueValidation_Click()
    End Sub

    Private Sub ButtonValueValidation_Click()
        Dim FormRegExTemp = New FormRegEx()
        ' Hands the transaction's valid and faulty pattern lists to FormRegEx; this method assigns
        ' nothing back to the transaction.
        FormRegExTemp.ShowDialog(_transaction.RegExValids, _transaction.RegExFaulty, False)
        FormRegExTemp.Dispose()
    End Sub

    Private Sub ComboBoxTransactionType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxTransactionType.SelectedIndexChanged
        ' Also runs when ShowDialog or Show sets SelectedIndex to 0, so _transaction must already
        ' be set by then.
        LabelTransactionTypeDisplay.Text = ComboBoxTransactionType.Text & ":"

        ' The type is written first so the Select below reads the new choice. Types whose linked
        ' object is Nothing leave the previous name in the box, while Server and WebService clear
        ' it.
        _transaction.TransactionTypeString = ComboBoxTransactionType.Text
        Select Case _transaction.TransactionType
            Case clsTransaction.TransactionTypes.BatchInput
                If Not IsNothing(_transaction.BatchInput) Then
                    RichTextBoxBatchInput.Text = _transaction.BatchInput.BatchInputName
                End If
            Case clsTransaction.TransactionTypes.GuiScripting
                If Not IsNothing(_transaction.GuiScripting) Then
                    RichTextBoxBatchInput.Text = _transaction.GuiScripting.GuiScriptingName
                End If
            Case clsTransaction.TransactionTypes.PowerShell
                If Not IsNothing(_transaction.PowerShellScript) Then
                    RichTextBoxBatchInput.Text = _transaction.PowerShellScript.PowerShellScriptName
                End If
            Case clsTransaction.TransactionTypes.Server
                RichTextBoxBatchInput.Text = ""
            Case clsTransaction.TransactionTypes.WebService
                RichTextBoxBatchInput.Text = ""
            Case clsTransaction.TransactionTypes.WebScript
                If Not IsNothing(_transaction.WebScript) Then
                    RichTextBoxBatchInput.Text = _transaction.WebScript.WebScriptName
                End If
        End Select

    End Sub

    Private Sub ButtonMessageHandling_Click(sender As Object, e As EventArgs) Handles ButtonMessageHandling.Click
        ButtonMessageHandling_Click()
    End Sub

    Private Sub ButtonMessageHandling_Click()
        Dim FormMessageHandlingTemp As New FormTransactionMessageHandling
        ' A Nothing result keeps the current list; any other result replaces it.
        Dim resultMessageHandlings = FormMessageHandlingTemp.ShowDialog(_transaction.MessageHandlingList)
        FormMessageHandlingTemp.Dispose()
        If Not IsNothing(resultMessageHandlings) Then
            _transaction.MessageHandlingList = resultMessageHandlings
        End If
    End Sub

    Private Sub ButtonSelectTransaction_Click(sender As Object, e As EventArgs) Handles ButtonSelectTransaction.Click
        ' Dispatches on the combo text, matched against enum member names; Server, WebService and
        ' any other text open no picker.
        Select Case ComboBoxTransactionType.Text
            Case clsTransaction.TransactionTypes.BatchInput.ToString
                Dim FormBatchInputSelectTemp As New FormBatchInputSelect
                ' Each picker gets a new empty list; a non-Nothing pick becomes the transaction's
                ' linked object and its name is shown.
                Dim resultBatchInput = FormBatchInputSelectTemp.ShowDialog(New List(Of clsBatchInput))
                FormBatchInputSelectTemp.Dispose()
                If Not IsNothing(resultBatchInput) Then
                    _transaction.BatchInput = resultBatchInput
                    RichTextBoxBatchInput.Text = resultBatchInput.BatchInputName
                End If
            Case clsTransaction.TransactionTypes.GuiScripting.ToString
                Dim FormGuiScriptingSelectTemp As New FormGuiScriptingSelect
                Dim resultGuiScripting = FormGuiScriptingSelectTemp.ShowDialog(New List(Of clsGuiScripting))
                FormGuiScriptingSelectTemp.Dispose()
                If Not IsNothing(resultGuiScripting) Then
                    _transaction.GuiScripting = resultGuiScripting
                    RichTextBoxBatchInput.Text = resultGuiScripting.GuiScriptingName
                End If
            Case clsTransaction.TransactionTypes.PowerShell.ToString
                Dim FormPowerShellScriptTemp As New FormPowerShellScriptSelect
                Dim resultPowerShellScript = FormPowerShellScriptTemp.ShowDialog(New List(Of clsScript))
                FormPowerShellScriptTemp.Dispose()
                If Not IsNothing(resultPowerShellScript) Then
                    _transaction.PowerShellScript = resultPowerShellScript
                    RichTextBoxBatchInput.Text = resultPowerShellScript.PowerShellScriptName
                End If
            Case clsTransaction.TransactionTypes.Server.ToString
                'Nothing
            Case clsTransaction.TransactionTypes.WebService.ToString
                'Nothing
            Case clsTransaction.TransactionTypes.WebScript.ToString
                Dim FormWebScriptTemp As New FormWebScriptSelect
                Dim resultWebScript = FormWebScriptTemp.ShowDialog(New List(Of clsWebScript))
                FormWebScriptTemp.Dispose()
                If Not IsNothing(resultWebScript) Then
                    _transaction.WebScript = resultWebScript
                    RichTextBoxBatchInput.Text = resultWebScript.WebScriptName
                End If
            Case Else
                'Nothing
        End Select
    End Sub

    Public Overloads Function ShowDialog(pTransaction As clsTransaction, Optional pNewTransaction As Boolean = False) As clsTransaction
        ' Adds one item per enum member, in enum order, on every call, so index 0 below selects
        ' the first member.
        For Each iItem As clsTransaction.TransactionTypes In [Enum].GetValues(GetType(clsTransaction.TransactionTypes))
            ComboBoxTransactionType.Items.Add(iItem.ToString)
        Next

        If Not pNewTransaction Then
            If Not IsNothing(pTransaction) Then
                    ' Assigned before the combo text changes, because a selection change fires the
                    ' handler that writes into _transaction.
                    _transaction = pTransaction
                    RichTextBoxTransactionName.Text = _transaction.TransactionName
                    RichTextBoxComment.Text = _transaction.Comment
                    ComboBoxTransactionType.Text = _transaction.TransactionTypeString

                    ' Shows the linked object's name for the stored type; Server and WebService
                    ' only show a message box.
                    Select Case _transaction.TransactionType
                        Case clsTransaction.TransactionTypes.BatchInput
                            If Not IsNothing(_transaction.BatchInput) Then
                                RichTextBoxBatchInput.Text = _transaction.BatchInput.BatchInputName
                            End If
                        Case clsTransaction.TransactionTypes.GuiScripting
                            If Not IsNothing(_transaction.GuiScripting) Then
                                RichTextBoxBatchInput.Text = _transaction.GuiScripting.GuiScriptingName
                            End If
                        Case clsTransaction.TransactionTypes.PowerShell
                            If Not IsNothing(_transaction.PowerShellScript) Then
                                RichTextBoxBatchInput.Text = _transaction.PowerShellScript.PowerShellScriptName
                            End If
                        Case clsTransaction.TransactionTypes.Server
                            MsgBox("Option not supported in this version")
                        Case clsTransaction.TransactionTypes.WebService
                            MsgBox("Option not supported in this version")
                        Case clsTransaction.TransactionTypes.WebScript
                            If Not IsNothing(_transaction.WebScript) Then
                                RichTextBoxBatchInput.Text = _transaction.WebScript.WebScriptName
                            End If
                    End Select
                Else
                    ' A missing transaction on the edit path is treated like a new one, but
                    ' without the generated name and comment.
                    _transaction = New clsTransaction()
                    ComboBoxTransactionType.SelectedIndex = 0
                End If
        Else
            _transaction = New clsTransaction()
            ComboBoxTransactionType.SelectedIndex = 0

            ' Finds the lowest free name of the form Transaction<n> among all stored transactions.
            Dim allTransactions = XmlObject(Of clsTransaction).LoadAll
            Dim sameNameBase = "Transaction"
            Dim sameNameOrdinal = 1
            For index As Integer = 0 To allTransactions.Count - 1
                If sameNameBase & sameNameOrdinal.ToString = allTransactions.Item(index).TransactionName Then
                    sameNameOrdinal += 1
                    ' Restarts the scan after a hit, since Next raises index back to 0. For stored
                    ' names Transaction2, Transaction1 in that order, the first pass hits
                    ' Transaction1 at index 1. The rescan hits Transaction2 at index 0, and the
                    ' last pass finds no Transaction3, so the result is Transaction3.
                    index = -1
                End If
            Next
            RichTextBoxTransactionName.Text = sameNameBase & sameNameOrdinal.ToString
            ' The default comment records the creation time as HH:mm:ss dd.MM.yyyy and the current
            ' user name.
            RichTextBoxComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy") & " " & Environment.UserName
        End If


        ' The type combo and the dialogs below write into _transaction while this one is open, so
        ' Cancel puts back what it held.
        Dim lTransactionType = _transaction.TransactionType
        Dim lBatchInput = _transaction.BatchInput
        Dim lGuiScripting = _transaction.GuiScripting
        Dim lPowerShellScript = _transaction.PowerShellScript
        Dim lWebScript = _transaction.WebScript
        Dim lMessageHandlingList = _transaction.MessageHandlingList
        Dim lRegExValids = _transaction.RegExValids
        Dim lRegExFaulty = _transaction.RegExFaulty
        ' Blocks until the form closes; Save or Cancel set _canceled before closing.
        ShowDialog()
        If Not IsNothing(_transaction) And Not _canceled Then
            ' The text controls are copied here because Save copies them only in the Show path.
            _transaction.TransactionName = RichTextBoxTransactionName.Text
            _transaction.TransactionTypeString = ComboBoxTransactionType.Text
            _transaction.Comment = RichTextBoxComment.Text
            Return _transaction
        Else
            ' Reassigns the references captured before the dialog opened; name and comment need no
            ' restoring, since this path writes them only on success.
            _transaction.TransactionType = lTransactionType
            _transaction.BatchInput = lBatchInput
            _transaction.GuiScripting = lGuiScripting
            _transaction.PowerShellScript = lPowerShellScript
            _transaction.WebScript = lWebScript
            _transaction.MessageHandlingList = lMessageHandlingList
            _transaction.RegExValids = lRegExValids
            _transaction.RegExFaulty = lRegExFaulty
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same setup as ShowDialog, but non-modal and with _show set so that Save stores the
    ''' transaction at once; no references are captured for restoring on cancel.
    ''' </summary>
    Public Overloads Function Show(pTransaction As clsTransaction, Optional pNewTransaction As Boolean = False) As clsTransaction
        _show = True
        For Each iItem As clsTransaction.TransactionTypes In [Enum].GetValues(GetType(clsTransaction.TransactionTypes))
            ComboBoxTransactionType.Items.Add(iItem.ToString)
        Next

        If Not pNewTransaction Then
            If Not IsNothing(pTransaction) Then
                _transaction = pTransaction
                RichTextBoxTransactionName.Text = _transaction.TransactionName
                RichTextBoxComment.Text = _transaction.Comment
                ComboBoxTransactionType.Text = _transaction.TransactionTypeString

                Select Case _transaction.TransactionType
                    Case clsTransaction.TransactionTypes.BatchInput
                        If Not IsNothing(_transaction.BatchInput) Then
                            RichTextBoxBatchInput.Text = _transaction.BatchInput.BatchInputName
                        End If
                    Case clsTransaction.TransactionTypes.GuiScripting
                        If Not IsNothing(_transaction.GuiScripting) Then
                            RichTextBoxBatchInput.Text = _transaction.GuiScripting.GuiScriptingName
                        End If
                    Case clsTransaction.TransactionTypes.PowerShell
                        If Not IsNothing(_transaction.PowerShellScript) Then
                            RichTextBoxBatchInput.Text = _transaction.PowerShellScript.PowerShellScriptName
                        End If
                    Case clsTransaction.TransactionTypes.Server
                        MsgBox("Option not supported in this version")
                    Case clsTransaction.TransactionTypes.WebService
                        MsgBox("Option not supported in this version")
                    Case clsTransaction.TransactionTypes.WebScript
                        If Not IsNothing(_transaction.WebScript) Then
                            RichTextBoxBatchInput.Text = _transaction.WebScript.WebScriptName
                        End If
                End Select
            Else
                _transaction = New clsTransaction()
                ComboBoxTransactionType.SelectedIndex = 0
            End If
        Else
            _transaction = New clsTransaction()
            ComboBoxTransactionType.SelectedIndex = 0

            Dim allTransactions = XmlObject(Of clsTransaction).LoadAll
            Dim sameNameBase = "Transaction"
            Dim sameNameOrdinal = 1
            For index As Integer = 0 To allTransactions.Count - 1
                If sameNameBase & sameNameOrdinal.ToString = allTransactions.Item(index).TransactionName Then
                    sameNameOrdinal += 1
                    ' Restarts the scan as in ShowDialog, so a name earlier in the list is checked
                    ' again against the new ordinal.
                    index = -1
                End If
            Next
            RichTextBoxTransactionName.Text = sameNameBase & sameNameOrdinal.ToString
            RichTextBoxComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy") & " " & Environment.UserName
        End If


        Show()
        ' Show returns without waiting for the form to close, so this check reads _canceled and
        ' the controls as they stand at that moment.
        If Not IsNothing(_transaction) And Not _canceled Then
            _transaction.TransactionName = RichTextBoxTransactionName.Text
            _transaction.TransactionTypeString = ComboBoxTransactionType.Text
            _transaction.Comment = RichTextBoxComment.Text
            Return _transaction
        Else
            Return Nothing
        End If
    End Function

End Class
