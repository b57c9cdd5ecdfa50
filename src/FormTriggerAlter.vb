' Dialog for viewing, creating and editing a trigger: its name, type, comment, screen number,
' program, parameter list and one PowerShell script. ShowDialog and Show fill the controls from a
' given trigger, or from a new one with a generated unique name. After that the form's Load event
' binds the parameter grid through RefreshItems. The button handlers edit the trigger's Parameters
' and PowershellScripts lists directly, then rebind the grid. Save copies the control values back.
' ShowDialog returns the trigger, or Nothing if the form was cancelled. Show saves the trigger
' itself, because it returns before the user acts.
Imports System.Runtime.InteropServices
Imports System

Public Class FormTriggerAlter

    ''' <summary>
    ''' Trigger being edited: either the caller's object or a new one. Every handler reads and
    ''' changes this same instance.
    ''' </summary>
    Private _trigger As clsTrigger = Nothing
    ''' <summary>
    ''' Starts as True, so closing the window any way other than Save counts as a cancel; only
    ''' ButtonSave_Click sets it to False.
    ''' </summary>
    Private _canceled As Boolean = True
    ''' <summary>
    ''' Set only by Show; it tells ButtonSave_Click to copy the fields and persist the trigger
    ''' itself, since Show's caller gets no result back.
    ''' </summary>
    Private _show As Boolean = False

    ''' <summary>
    ''' Raised after Save and after a new PowerShell script is created, so listeners can reload
    ''' their views.
    ''' </summary>
    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)


    ''' <summary>
    ''' Fills the controls before MyBase.ShowDialog, so the Load handler sees _trigger already set.
    ''' Blocks until the form closes, then writes the controls back only when Save was pressed.
    ''' </summary>
    Public Overloads Function ShowDialog(pTriger As clsTrigger, Optional pNewTriger As Boolean = False) As clsTrigger

        'Setting item selection box
        For Each item As clsTrigger.TriggerTypes In [Enum].GetValues(GetType(clsTrigger.TriggerTypes))
            ' Lists the TriggerTypes enum names as plain strings, so the type is later read back
            ' as text through TriggerTypeString.
            Me.ComboBoxTransactionType.Items.Add(item.ToString)
        Next
        'Set Textboxes of triggerinformation
        If pNewTriger = False Then
            If Not IsNothing(pTriger) Then
                _trigger = pTriger
                Me.RichTextBoxTriggerName.Text = _trigger.TriggerName
                Me.ComboBoxTransactionType.Text = _trigger.TriggerTypeString
                Me.RichTextBoxComment.Text = _trigger.Comment
                Me.RichTextBoxDynPro.Text = _trigger.TriggerDynpro
                Me.RichTextBoxProgram.Text = _trigger.TriggerProgram
                Me.DataGridView1.DataSource = _trigger.Parameters
                'set powershell
                For Each pwscript As clsScript In _trigger.PowershellScripts
                    ' Only the first script is displayed; the loop exits after one pass, and an
                    ' empty list leaves the box unchanged.
                    Me.RichTextBoxPowerShell.Text = pwscript.PowerShellScriptName
                    Exit For
                Next
            End If
        Else
            'make a new trigger
            _trigger = New clsTrigger
            'Get unique Name
            Dim triggerlist As List(Of clsTrigger) = XmlObject(Of clsTrigger).LoadAll
            Dim name As String = "Trigger"
            Dim number As String = 1
            ' Finds the lowest free "TriggerN" name. Setting n to -1 restarts the scan at 0 after
            ' each clash. Example: with Trigger1 and Trigger2 saved, the first pass hits Trigger1
            ' and moves to 2. The rescan hits Trigger2 and moves to 3. The next full pass finds no
            ' match, so the name is Trigger3.
            For n As Integer = 0 To triggerlist.Count - 1
                If name + number.ToString = triggerlist(n).TriggerName Then
                    number += 1
                    n = -1
                End If
            Next
            Me.RichTextBoxTriggerName.Text = name + number.ToString
            'Sets comment
            Me.RichTextBoxComment.Text = "Created " & Now().ToString("HH:mm:ss dd.MM.yyyy")
            'Set Transaction Type
            Me.ComboBoxTransactionType.SelectedIndex = 1
        End If

        ' Modal; the lines below run only after the form has closed.
        MyBase.ShowDialog()

        ' Parameters is taken from the grid's DataSource, which RefreshItems sets to
        ' _trigger.Parameters, so it holds any grid edits.
        If Not IsNothing(_trigger) And _canceled = False Then
            _trigger.TriggerName = Me.RichTextBoxTriggerName.Text
            _trigger.Comment = Me.RichTextBoxComment.Text
            _trigger.TriggerDynpro = Me.RichTextBoxDynPro.Text
            _trigger.TriggerProgram = Me.RichTextBoxProgram.Text
            _trigger.TriggerTypeString = Me.ComboBoxTransactionType.Text
            _trigger.Parameters = Me.DataGridView1.DataSource
            Return _trigger
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Same setup as ShowDialog, but shows the form without blocking. _show is set first so that
    ''' Save persists the trigger.
    ''' </summary>
    Public Overloads Function Show(pTriger As clsTrigger, Optional pNewTriger As Boolean = False) As clsTrigger
        _show = True
        'Setting item selection box
        For Each item As clsTrigger.TriggerTypes In [Enum].GetValues(GetType(clsTrigger.TriggerTypes))
            Me.ComboBoxTransactionType.Items.Add(item.ToString)
        Next
        'Set Textboxes of triggerinformation
        If pNewTriger = False Then
            If Not IsNothing(pTriger) Then
                _trigger = pTriger
                Me.RichTextBoxTriggerName.Text = _trigger.TriggerName
                Me.ComboBoxTransactionType.Text = _trigger.TriggerTypeString
                Me.RichTextBoxComment.Text = _trigger.Comment
                Me.RichTextBoxDynPro.Text = _trigger.TriggerDynpro
                Me.RichTextBoxProgram.Text = _trigger.TriggerProgram
                Me.DataGridView1.DataSource = _trigger.Parameters
                'set powershell
                For Each pwscript As clsScript In _trigger.PowershellScripts
                    Me.RichTextBoxPowerShell.Text = pwscript.PowerShellScriptName
                    Exit For
                Next
            End If
        Else
            'make a new trigger
            _trigger = New clsTrigger
            'Get unique Name
            Dim triggerlist As List(Of clsTrigger) = XmlObject(Of clsTrigger).LoadAll
            Dim name As String = "Trigger"
            Dim number As String = 1
            For n As Integer = 0 To triggerlist.Count - 1
                If name + number.ToString = triggerlist(n).TriggerName Then
                    number += 1
                    n = -1
                End If
            Next
            Me.RichTextBoxTriggerName.Text = name + number.ToString
            'Sets comment
            Me.RichTextBoxComment.Text = "Created " & Now().ToString("HH:mm:ss dd.MM.yyyy")
            'Set Transaction Type
            Me.ComboBoxTransactionType.SelectedIndex = 1
        End If

        ' Non-modal, so this returns at once while _canceled is still True, and the block below
        ' returns Nothing. Saving happens later in ButtonSave_Click.
        MyBase.Show()

        If Not IsNothing(_trigger) And _canceled = False Then
            _trigger.TriggerName = Me.RichTextBoxTriggerName.Text
            _trigger.Comment = Me.RichTextBoxComment.Text
            _trigger.TriggerDynpro = Me.RichTextBoxDynPro.Text
            _trigger.TriggerProgram = Me.RichTextBoxProgram.Text
            _trigger.TriggerTypeString = Me.ComboBoxTransactionType.Text
            _trigger.Parameters = Me.DataGridView1.DataSource
            Return _trigger
        Else
            Return Nothing
        End If
    End Function

    Private Sub FormTriggerAlter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Binding is skipped when no trigger was supplied, since RefreshItems reads _trigger's
        ' lists.
        If Not IsNothing(_trigger) Then
            RefreshItems()
        End If
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        ' In the ShowDialog path the fields are copied by ShowDialog after closing, so only the
        ' Show path copies and saves here.
        If _show = True Then
            _trigger.TriggerName = Me.RichTextBoxTriggerName.Text
            _trigger.Comment = Me.RichTextBoxComment.Text
            _trigger.TriggerDynpro = Me.RichTextBoxDynPro.Text
            _trigger.TriggerProgram = Me.RichTextBoxProgram.Text
            _trigger.TriggerTypeString = Me.ComboBoxTransactionType.Text
            _trigger.Parameters = Me.DataGridView1.DataSource
            XmlObject(Of clsTrigger).Save(_trigger)
        End If
        RaiseEvent ItemChanged(Me, EventArgs.Empty)
        _canceled = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fetches screen number and program from a picker form, after walking the SAP GUI scripting
    ''' chain (engine, first connection, first session).
    ''' </summary>
    Private Sub ButtonMessage_Click(sender As Object, e As EventArgs) Handles ButtonMessage.Click
        'Gets screen information from SAP
        Try
            ' If SAP GUI is not running or has no open connection or session, any step in this
            ' chain throws and the catch below shows the message.
            Dim SapGuiAuto = GetObject("SAPGUI")
            Dim application = SapGuiAuto.GetScriptingEngine
            Dim connection = application.children(0)
            Dim session = connection.Children(0)
            Dim info = session.Info()
            Dim f As New FormGetSapInfo
            Dim tmp As FormGetSapInfo.SapInfoContainer = f.ShowDialog()
            If IsNothing(tmp) Then
                MsgBox("No Sap Info selected.")
            Else
                Me.RichTextBoxDynPro.Text = tmp.ScreenNumber
                Me.RichTextBoxProgram.Text = tmp.Program
            End If
        Catch ex As Exception
            MsgBox("An error occured. Please make sure that SAPGUI is running and accessible.")
        End Try
    End Sub

    ''' <summary>
    ''' The selected script replaces the whole script list, so a trigger holds at most one script
    ''' after this handler.
    ''' </summary>
    Private Sub ButtonAddPowerShellScript_Click(sender As Object, e As EventArgs) Handles ButtonAddPowerShellScript.Click
        Dim selector As New FormPowerShellScriptSelect
        Dim scripts As New List(Of clsScript)
        If Not IsNothing(_trigger.PowershellScripts) Then
            scripts = _trigger.PowershellScripts
        Else
            scripts = New List(Of clsScript)
        End If
        Dim tmp As clsScript = selector.ShowDialog(scripts)
        If Not IsNothing(tmp) Then
            _trigger.PowershellScripts.Clear()
            _trigger.PowershellScripts.Add(tmp)
            Me.RichTextBoxPowerShell.Text = tmp.PowerShellScriptName
        End If
        ' Rebinds so the add button's caption switches between "Add" and "Change".
        RefreshItems()
    End Sub

    ''' <summary>
    ''' Only the first script in the list is edited; with an empty list nothing happens.
    ''' </summary>
    Private Sub ButtonEditPowerShellScript_Click_1(sender As Object, e As EventArgs) Handles ButtonEditPowerShellScript.Click
        'Edit's the first PowershellScript in the list
        Dim pwscript As clsScript = Nothing
        For Each script As clsScript In _trigger.PowershellScripts
            pwscript = script
            Exit For
        Next
        If Not IsNothing(pwscript) Then
            Dim alterform As New FormPowerShellScriptAlter
            Dim tmp As clsScript = alterform.ShowDialog(pwscript, False, Nothing)
            ' The list item is swapped only when the returned script equals the original and is
            ' found in the list by IndexOf.
            If Not IsNothing(tmp) And pwscript.Equals(tmp) Then
                Dim index As Integer = _trigger.PowershellScripts.IndexOf(pwscript)
                If index > -1 Then
                    _trigger.PowershellScripts.Item(index) = tmp
                End If
            End If
            If Not IsNothing(pwscript) Then
                ' The script is saved to its own XML store, apart from the trigger.
                XmlObject(Of clsScript).Save(pwscript)
                Me.RichTextBoxPowerShell.Text = pwscript.PowerShellScriptName
            End If
        End If
    End Sub

    Private Sub ButtonRemovePowerShellScript_Click(sender As Object, e As EventArgs) Handles ButtonRemovePowerShellScript.Click
        _trigger.PowershellScripts.Clear()
        Me.RichTextBoxPowerShell.Text = ""
        RefreshItems()
    End Sub

    Private Sub ButtonAddParameter_Click(sender As Object, e As EventArgs) Handles ButtonAddParameter.Click
        Dim selector As New FormParameterSelect
        Dim tempparams As New List(Of clsParameter)
        ' After RefreshItems the grid's DataSource is _trigger.Parameters itself, so the selector
        ' receives the trigger's live list.
        If Not IsNothing(Me.DataGridView1.DataSource) Then
            tempparams = Me.DataGridView1.DataSource
        Else
            tempparams = New List(Of clsParameter)
        End If
        Dim templist As List(Of clsParameter) = selector.ShowDialog(tempparams)
        If Not IsNothing(templist) Then
            For Each item As clsParameter In templist
                ' Items from the selector are appended, not merged, so no duplicate check is made
                ' here.
                _trigger.Parameters.Add(item)
            Next
        End If
        RefreshItems()
    End Sub

    Private Sub ButtonEditParameter_Click(sender As Object, e As EventArgs) Handles ButtonEditParameter.Click
        Dim Item As clsParameter = Me.GetSelectedItem
        If Not IsNothing(Item) Then
            Dim alterform As New FormParameterAlter
            Dim tmp As clsParameter = alterform.ShowDialog(Item, False)
            ' Same replace-if-equal pattern as the script edit; the grid is rebound only when a
            ' replacement happened.
            If Not IsNothing(tmp) And Item.Equals(tmp) Then
                Dim index As Integer = _trigger.Parameters.IndexOf(Item)
                If index > -1 Then
                    _trigger.Parameters.Item(index) = tmp
                    RefreshItems()
                End If
            End If
            If Not IsNothing(Item) Then
                ' The parameter is saved to its own store whether or not the list entry was
                ' replaced.
                XmlObject(Of clsParameter).Save(Item)
            End If
        End If
    End Sub

    Private Sub ButtonRemoveParameter_Click(sender As Object, e As EventArgs) Handles ButtonRemoveParameter.Click
        ' DeleteSelectedItem already rebinds; the second refresh here changes nothing visible.
        If Me.DeleteSelectedItem Then
            Me.RefreshItems()
            MsgBox("Removed successfully.")
        Else
            Me.RefreshItems()
            MsgBox("Remove failed.")
        End If
    End Sub

    ''' <summary>
    ''' Uses a whole selected row first; otherwise falls back to the row of the first selected cell.
    ''' Returns Nothing when nothing is selected.
    ''' </summary>
    Private Function GetSelectedItem() As clsParameter
        If Not IsNothing(Me.DataGridView1.SelectedRows) AndAlso Me.DataGridView1.SelectedRows.Count > 0 Then
            Return Me.DataGridView1.SelectedRows(0).DataBoundItem
        ElseIf Not IsNothing(Me.DataGridView1.SelectedCells) AndAlso Me.DataGridView1.SelectedCells.Count > 0 Then
            Return Me.DataGridView1.Rows(Me.DataGridView1.SelectedCells(0).RowIndex).DataBoundItem
        Else
            Return Nothing
        End If
    End Function

    Private Function DeleteSelectedItem() As Boolean
        'Delete Item
        Dim item As clsParameter = Me.GetSelectedItem()
        ' Remove returns False when no row is selected or the item is not in the list; the grid is
        ' rebound in both cases.
        If _trigger.Parameters.Remove(item) Then
            Me.RefreshItems()
            Return True
        Else
            Me.RefreshItems()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rebinds the grid and updates the script button caption.
    ''' </summary>
    Private Sub RefreshItems()
        'Get Data in datagridview
        With Me.DataGridView1
            .DataBindings.Clear()
            ' Setting DataSource to Nothing before reassigning makes the grid rebind. Reassigning
            ' the same List(Of T), which raises no change events, would not show added or removed
            ' items.
            .DataSource = Nothing
            .DataMember = Nothing
            .DataSource = _trigger.Parameters
            .AutoResizeColumns()
        End With
        ' The loop is only a test for a non-empty list: its first pass sets "Change" and returns,
        ' and an empty list falls through to "Add".
        For Each template As clsScript In _trigger.PowershellScripts
            Me.ButtonAddPowerShellScript.Text = "Change PowerShell Script:"
            Return
        Next
        Me.ButtonAddPowerShellScript.Text = "Add PowerShell Script:"
    End Sub

    Private Sub ButtonAddNewParameter_Click(sender As Object, e As EventArgs) Handles ButtonAddNewParameter.Click
        Dim alterform As New FormParameterAlter
        ' Nothing plus True asks the alter form for a new parameter, which is saved to its own
        ' store before it joins the trigger.
        Dim tmp As clsParameter = alterform.ShowDialog(Nothing, True)
        If Not IsNothing(tmp) Then
            XmlObject(Of clsParameter).Save(tmp)
            _trigger.Parameters.Add(tmp)
        End If
        RefreshItems()
    End Sub

    Private Sub ButtonCreateNewPowerShellScript_Click(sender As Object, e As EventArgs) Handles ButtonCreateNewPowerShellScript.Click
        Dim alterform As New FormPowerShellScriptAlter
        ' The trigger's current parameters are passed in, so the new script can use them. The
        ' result replaces any existing script, like the add handler.
        Dim tmp As clsScript = alterform.ShowDialog(Nothing, True, _trigger.Parameters)
        If Not IsNothing(tmp) Then
            XmlObject(Of clsScript).Save(tmp)
            _trigger.PowershellScripts.Clear()
            _trigger.PowershellScripts.Add(tmp)
            Me.RichTextBoxPowerShell.Text = tmp.PowerShellScriptName
            RaiseEvent ItemChanged(Me, EventArgs.Empty)
        End If
    End Sub
End Class
