''' <summary>
''' A Windows Forms editor for one clsBarcode record that either loads an existing barcode into its
''' controls or builds a new one with a generated unique name. ShowDialog blocks, then copies the
''' controls back into the barcode and returns it only when Save closed the form. Show returns at
''' once, and its Save button writes the barcode to the XML store itself. Button handlers change the
''' barcode's Parameters and PowershellScripts lists in place, and RefreshItems must follow each
''' change so the grid and the script button label match those lists. ItemChanged is raised on Save
''' and when a new script is created and attached.
''' </summary>
Public Class FormBarcodeAlter


    Private _barcode As clsBarcode = Nothing
    ''' <summary>
    ''' Stays True until Save runs, so closing with Cancel or the window's close box makes
    ''' ShowDialog return Nothing.
    ''' </summary>
    Private _canceled As Boolean = True
    ''' <summary>
    ''' Set only by Show, and tells ButtonSave_Click to persist the barcode itself, because Show
    ''' cannot hand the result back after the form closes.
    ''' </summary>
    Private _show As Boolean = False


    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)


    Public Overloads Function [ShowDialog](pBarcode As clsBarcode, Optional pNewBarcode As Boolean = False) As clsBarcode





        ' Offers every BarcodeTypes member by name, so BarcodeTypeString round-trips as the enum
        ' member's text.
        For Each item As clsBarcode.BarcodeTypes In System.Enum.GetValues(GetType(clsBarcode.BarcodeTypes))
            ComboBoxBarcodeType.Items.Add(item.ToString())
        Next

        ' If pNewBarcode is False and pBarcode is Nothing, both branches are skipped and _barcode
        ' stays Nothing.
        If pNewBarcode = False Then
            If Not IsNothing(pBarcode) Then
                _barcode = pBarcode

                RichTextBoxBarcodeName.Text = _barcode.BarcodeName
                ComboBoxBarcodeType.Text = _barcode.BarcodeTypeString
                RichTextBoxBarcodeValue.Text = _barcode.BarcodeValue
                DataGridView1.DataSource = _barcode.Parameters


                ' Only the first script's name is shown, since the form treats a barcode as having
                ' one script.
                For Each item As clsScript In _barcode.PowershellScripts
                    RichTextBoxPowerShellScript.Text = item.PowerShellScriptName
                    Exit For
                Next



                RichTextBoxBarcodeComment.Text = _barcode.Comment

            End If
        Else
            'Create Barcode
            _barcode = New clsBarcode

            'Generate unique name
            Dim _BarcodeList As List(Of clsBarcode) = XmlObject(Of clsBarcode).LoadAll()

            Dim _uniqueName As String = "Barcode"
            Dim i As String = 1

            ' Setting x to -1 restarts the scan at index 0 after Next, because a bigger number may
            ' match an entry already passed. With saved names Barcode2 and Barcode1 in that order,
            ' i goes from 1 to 2 on the second entry, the scan restarts, then Barcode2 gives i =
            ' 3, and Barcode3 is proposed.
            For x = 0 To _BarcodeList.Count - 1
                If _uniqueName & i.ToString() = _BarcodeList(x).BarcodeName Then
                    i = i + 1
                    x = -1
                End If
            Next


            RichTextBoxBarcodeName.Text = _uniqueName & i.ToString()

            RichTextBoxBarcodeValue.Text = "Please enter the Barcode Value"

            RichTextBoxBarcodeComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy")

            ComboBoxBarcodeType.SelectedIndex = 0
        End If

        ' Blocks until the form closes, and the Load handler's RefreshItems runs first, after the
        ' controls above are filled.
        MyBase.ShowDialog()

        If IsNothing(_barcode) = False And _canceled = False Then

            _barcode.BarcodeName = RichTextBoxBarcodeName.Text
            _barcode.BarcodeTypeString = ComboBoxBarcodeType.Text
            _barcode.BarcodeValue = RichTextBoxBarcodeValue.Text
            _barcode.Comment = RichTextBoxBarcodeComment.Text
            ' The grid's DataSource is the list bound by RefreshItems, so this writes back the
            ' same Parameters list the buttons edited.
            _barcode.Parameters = DataGridView1.DataSource

            Return _barcode
        Else

            Return Nothing
        End If


    End Function


    Public Overloads Function [Show](pBarcode As clsBarcode, Optional pNewBarcode As Boolean = False) As clsBarcode


        _show = True


        For Each item As clsBarcode.BarcodeTypes In System.Enum.GetValues(GetType(clsBarcode.BarcodeTypes))
            ComboBoxBarcodeType.Items.Add(item.ToString())
        Next

        If pNewBarcode = False Then
            If IsNothing(pBarcode) = False Then
                _barcode = pBarcode

                RichTextBoxBarcodeName.Text = _barcode.BarcodeName
                ComboBoxBarcodeType.Text = _barcode.BarcodeTypeString
                RichTextBoxBarcodeValue.Text = _barcode.BarcodeValue
                DataGridView1.DataSource = _barcode.Parameters


                For Each item As clsScript In _barcode.PowershellScripts
                    RichTextBoxPowerShellScript.Text = item.PowerShellScriptName
                    Exit For
                Next

                RichTextBoxBarcodeComment.Text = _barcode.Comment

            End If
        Else
            'Create Barcode
            _barcode = New clsBarcode

            'Generate unique name
            Dim _BarcodeList As List(Of clsBarcode) = XmlObject(Of clsBarcode).LoadAll()

            Dim _uniqueName As String = "Barcode"
            Dim i As String = 1

            For x = 0 To _BarcodeList.Count - 1
                If _uniqueName & i.ToString() = _BarcodeList(x).BarcodeName Then
                    i = i + 1
                    x = -1
                End If
            Next


            RichTextBoxBarcodeName.Text = _uniqueName & i.ToString()

            RichTextBoxBarcodeValue.Text = "Please enter the Barcode Value"

            RichTextBoxBarcodeComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy")

            ComboBoxBarcodeType.SelectedIndex = 0
        End If

        ' Shows the form without blocking, so the check below runs while _canceled still holds
        ' True from its field initializer, unless it was set before.
        MyBase.Show()

        If IsNothing(_barcode) = False And _canceled = False Then

            _barcode.BarcodeName = RichTextBoxBarcodeName.Text
            _barcode.BarcodeTypeString = ComboBoxBarcodeType.Text
            _barcode.BarcodeValue = RichTextBoxBarcodeValue.Text
            _barcode.Comment = RichTextBoxBarcodeComment.Text
            _barcode.Parameters = DataGridView1.DataSource

            Return _barcode
        Else

            Return Nothing
        End If

    End Function


    Private Sub FormBarcodeAlter_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Binds the grid and sets the script button label once the caller has set _barcode.
        Me.RefreshItems()

    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        If _show Then
            _barcode.BarcodeName = RichTextBoxBarcodeName.Text
            _barcode.BarcodeTypeString = ComboBoxBarcodeType.Text
            _barcode.BarcodeValue = RichTextBoxBarcodeValue.Text
            _barcode.Comment = RichTextBoxBarcodeComment.Text
            _barcode.Parameters = DataGridView1.DataSource

            XmlObject(Of clsBarcode).Save(_barcode)


        End If

        ' Raised on both Show and ShowDialog paths, before the form closes.
        RaiseEvent ItemChanged(Me, EventArgs.Empty)

        ' Must be set before Close so the waiting ShowDialog call sees a confirmed save.
        _canceled = False


        Me.Close()
    End Sub

    Private Sub ButtonAddPowerShellScript_Click(sender As Object, e As EventArgs) Handles ButtonAddPowerShellScript.Click

        Dim _SelectForm As New FormPowerShellScriptSelect
        Dim _ScriptList As New List(Of clsScript)


        ' The selector gets the barcode's current script list, or an empty list when it has none.
        If Not IsNothing(_barcode.PowershellScripts) Then

            _ScriptList = _barcode.PowershellScripts

        Else

            _ScriptList = New List(Of clsScript)

        End If


        Dim _Script As clsScript = _SelectForm.ShowDialog(_ScriptList)


        If IsNothing(_Script) = False Then
            ' A chosen script replaces any existing one, so this path leaves exactly one script
            ' attached.
            _barcode.PowershellScripts.Clear()

            _barcode.PowershellScripts.Add(_Script)

            RichTextBoxPowerShellScript.Text = _Script.PowerShellScriptName
        End If

        Me.RefreshItems()
    End Sub


    Private Sub ButtonAddParameter_Click(sender As Object, e As EventArgs) Handles ButtonAddParameter.Click

        Dim _SelectForm As New FormParameterSelect
        Dim _ParameterList As New List(Of clsParameter)

        ' The grid's bound list is handed to the selector, which can then take the parameters
        ' already on the barcode into account.
        If Not IsNothing(DataGridView1.DataSource) Then

            _ParameterList = DataGridView1.DataSource

        Else

            _ParameterList = New List(Of clsParameter)

        End If

        Dim _Parameters As List(Of clsParameter) = _SelectForm.ShowDialog(_ParameterList)

        If IsNothing(_Parameters) = False Then


            ' Every returned parameter is appended to the barcode's own list, not to a copy, and
            ' RefreshItems then rebinds so the grid shows them.
            For Each item In _Parameters
                _barcode.Parameters.Add(item)
            Next


        End If

        Me.RefreshItems()
    End Sub

    Private Sub ButtonAddNewParameter_Click(sender As Object, e As EventArgs) Handles ButtonAddNewParameter.Click

        Dim _AddForm As New FormParameterAlter

        Dim _Parameter As clsParameter = _AddForm.ShowDialog(Nothing, True)

        If IsNothing(_Parameter) = False Then

            ' A new parameter is written to the store before it is attached, so it also exists
            ' apart from this barcode.
            XmlObject(Of clsParameter).Save(_Parameter)

            _barcode.Parameters.Add(_Parameter)

        End If

        Me.RefreshItems()
    End Sub


    Private Sub ButtonEditPowerShellScript_Click(sender As Object, e As EventArgs) Handles ButtonEditPowerShellScript.Click
        Dim _Script As clsScript = Nothing

        ' Only the first script is edited, matching the one name shown in the text box.
        For Each item In _barcode.PowershellScripts
            _Script = item
            Exit For
        Next

        If Not IsNothing(_Script) Then

            Dim _AlterForm As New FormPowerShellScriptAlter

            Dim _ScriptAfterEdit As clsScript = _AlterForm.ShowDialog(_Script, False, Nothing)


            ' The list slot is replaced only when the edit form returns an object that Equals the
            ' original.
            If IsNothing(_ScriptAfterEdit) = False And _Script.Equals(_ScriptAfterEdit) = True Then
                Dim _index As Integer = _barcode.PowershellScripts.IndexOf(_Script)

                If _index > -1 Then
                    _barcode.PowershellScripts(_index) = _ScriptAfterEdit

                End If
            End If

            If Not IsNothing(_Script) Then

                ' Saves the object held before the edit, and does so even when the edit form
                ' returned Nothing.
                XmlObject(Of clsScript).Save(_Script)
                RichTextBoxPowerShellScript.Text = _Script.PowerShellScriptName

            End If

        End If

    End Sub

    Private Sub ButtonDeletePowerShellScript_Click(sender As Object, e As EventArgs) Handles ButtonDeletePowerShellScript.Click
        ' Leaves the list empty, not Nothing, so RefreshItems sets the button back to Add.
        _barcode.PowershellScripts.Clear()
        RichTextBoxPowerShellScript.Text = ""
        Me.RefreshItems()
    End Sub

    Private Sub ButtonEditParameter_Click(sender As Object, e As EventArgs) Handles ButtonEditParameter.Click

        ' Nothing when no row or cell is selected, and then the handler does nothing.
        Dim _Parameter As clsParameter = Me.GetSelectedItem()

        If Not IsNothing(_Parameter) Then

            Dim _AlterForm As New FormParameterAlter

            Dim _ParameterAfterEdit As clsParameter = _AlterForm.ShowDialog(_Parameter, False)


            ' As with scripts, the parameter is replaced in the barcode's list only when the
            ' edited result Equals the original.
            If IsNothing(_ParameterAfterEdit) = False And _Parameter.Equals(_ParameterAfterEdit) = True Then
                Dim _index As Integer = _barcode.Parameters.IndexOf(_Parameter)

                If _index > -1 Then
                    _barcode.Parameters(_index) = _ParameterAfterEdit

                    Me.RefreshItems()
                End If
            End If

            If Not IsNothing(_Parameter) Then

                XmlObject(Of clsParameter).Save(_Parameter)

            End If

        End If

    End Sub


    Private Sub ButtonRemoveParameter_Click(sender As Object, e As EventArgs) Handles ButtonRemoveParameter.Click

        ' DeleteSelectedItem already refreshes, so the extra RefreshItems here only rebinds again.
        If Me.DeleteSelectedItem() Then
            MsgBox("Removed successfully.")
            Me.RefreshItems()
        Else
            MsgBox("Remove failed.")
            Me.RefreshItems()
        End If

    End Sub

    Private Function GetSelectedItem() As clsParameter

        ' A full-row selection wins, otherwise the row of the first selected cell is used. Either
        ' way the row's bound object is cast to clsParameter.
        If Not IsNothing(DataGridView1.SelectedRows) AndAlso DataGridView1.SelectedRows.Count > 0 Then

            Return DirectCast(DataGridView1.SelectedRows(0).DataBoundItem, clsParameter)

        ElseIf Not IsNothing(DataGridView1.SelectedCells) AndAlso DataGridView1.SelectedCells.Count > 0 Then

            Return DirectCast(DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).DataBoundItem, clsParameter)

        Else
            Return Nothing
        End If

    End Function


    Private Function DeleteSelectedItem() As Boolean
        Dim _parameter As clsParameter = Me.GetSelectedItem()

        ' List.Remove returns False when nothing is selected or the item is not in the list, and
        ' the caller reports that as a failed remove.
        If _barcode.Parameters.Remove(_parameter) Then
            Me.RefreshItems()
            Return True
        Else
            Me.RefreshItems()
            Return False
        End If

    End Function

    Private Sub RefreshItems()

        With DataGridView1
            .DataBindings.Clear()
            ' The source is reset to Nothing before the list is bound again, because binding the
            ' same List instance again would not make the grid show items added or removed since.
            .DataSource = Nothing
            .DataMember = Nothing
            .DataSource = _barcode.Parameters
            .AutoResizeColumns()
        End With

        ' Exits on the first script found, so the Add label below is set only when the list is
        ' empty.
        For Each item In _barcode.PowershellScripts
            ButtonAddPowerShellScript.Text = "Change PowerShell Script:"
            Exit Sub
        Next
        ButtonAddPowerShellScript.Text = "Add PowerShell Script:"
    End Sub

    Private Sub ButtonCreateAndSet_Click(sender As Object, e As EventArgs) Handles ButtonCreateAndSet.Click


        Dim _AddForm As New FormPowerShellScriptAlter

        ' The barcode's parameters go to the script editor, so a new script can be built around
        ' them.
        Dim _Script As clsScript = _AddForm.ShowDialog(Nothing, True, _barcode.Parameters)


        If IsNothing(_Script) = False Then

            ' The new script is saved to the store first, then it replaces any script already on
            ' the barcode.
            XmlObject(Of clsScript).Save(_Script)

            RaiseEvent ItemChanged(Me, EventArgs.Empty)

            _barcode.PowershellScripts.Clear()
            _barcode.PowershellScripts.Add(_Script)
            RichTextBoxPowerShellScript.Text = _Script.PowerShellScriptName

        End If

        Me.RefreshItems()
    End Sub

End Class
