''' <summary>
''' Dialog for editing or creating a BLE point: it fills text boxes and a beacon grid from a
''' clsBlePoint, lets the user attach beacons and at most one PowerShell script, and hands the
''' edited object back. ShowDialog blocks until Save or Cancel closes the form, then copies the text
''' fields into the object and returns it only when _canceled was cleared by Save. Show opens the
''' form modelessly and returns at once, so ButtonSave_Click writes the fields and persists the
''' point itself when _show is set. Every add, edit and remove handler changes _blepoint's lists
''' directly, and RefreshItems rebinds the grid to them.
''' </summary>
Public Class FormBlePointAlter

    ''' <summary>
    ''' Object being edited, shared by all handlers; RefreshItems and the button handlers read its
    ''' Beacons and PowershellScripts lists.
    ''' </summary>
    Private _blepoint As clsBlePoint = Nothing
    ''' <summary>
    ''' Starts True so closing the window any way other than Save yields Nothing; only
    ''' ButtonSave_Click sets it False.
    ''' </summary>
    Private _canceled As Boolean = True
    ''' <summary>
    ''' Set by Show so ButtonSave_Click knows it must copy the fields and save, because no caller is
    ''' waiting for the return value.
    ''' </summary>
    Private _show As Boolean = False

    ''' <summary>
    ''' With pNewBlePoint False the given point is loaded into the controls; with True a fresh point
    ''' gets a unique default name. Returns the updated point after Save, otherwise Nothing.
    ''' </summary>
    Public Overloads Function ShowDialog(pBlePoint As clsBlePoint, Optional pNewBlePoint As Boolean = False) As clsBlePoint           'added 20.10.2019
        If pNewBlePoint = False Then                                                   'added 20.10.2019
            ' Bestehendes Blepoint bearbeiten
            If Not IsNothing(pBlePoint) Then                                    'added 20.10.2019
                _blepoint = pBlePoint                                           'added 20.10.2019
                RichTextBoxBlePointName.Text = _blepoint.BlePointName   'added 20.10.2019
                DataGridView1.DataSource = _blepoint.Beacons            'added 20.10.2019
                Dim myscript As clsScript
                ' Only the first script is shown; the loop exits after one pass and leaves the box
                ' unchanged when the list is empty.
                For Each myscript In _blepoint.PowershellScripts
                    RichTextBoxPowerShellScript.Text = myscript.PowerShellScriptName
                    Exit For
                Next
                ' Distance and PeriodOfTime are put into Text as they are, relying on VB's
                ' implicit conversion to string.
                RichTextBoxDistance.Text = _blepoint.Distance           'added 20.10.2019
                RichTextBoxPeriodOfTime.Text = _blepoint.PeriodOfTime   'added 19.03.2020
                RichTextBoxComment.Text = _blepoint.Comment             'added 20.10.2019
            End If
        Else
            ' Neues BlePoint anlegen
            _blepoint = New clsBlePoint
            ' Datenbank nach vorhandenen Gerätenamen befragen:
            Dim mylist As List(Of clsBlePoint) = XmlObject(Of clsBlePoint).LoadAll
            ' Finds the lowest free "BlePointN" name, starting at N = 1.
            Dim myBlePointName As String = "BlePoint"
            Dim myCounter As String = 1
            Dim i As Integer
            ' Setting i to -1 makes Next bring it back to 0, so the whole list is rescanned after
            ' each hit. Example: existing BlePoint1 and BlePoint2 give 1→2, rescan, 2→3, rescan
            ' with no match, so BlePoint3.
            For i = 0 To mylist.Count - 1
                If myBlePointName & myCounter.ToString = mylist(i).BlePointName Then
                    myCounter += 1
                    i = -1 ' Startet die Schleife erneut
                End If
            Next
            RichTextBoxBlePointName.Text = myBlePointName & myCounter.ToString
            ' Defaults for a new point: distance 3, period 60.
            RichTextBoxDistance.Text = 3
            RichTextBoxPeriodOfTime.Text = 60
            RichTextBoxComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy")
        End If

        ' Blocks until a button handler calls Close; Load runs first, binding the grid to
        ' _blepoint.Beacons.
        MyBase.ShowDialog()
        ' Keine verändernden Actions definiert! !! Rückgabe leer, um Race Condition zur vermeiden
        If Not IsNothing(_blepoint) And _canceled = False Then            'added 20.10.2019
            _blepoint.BlePointName = RichTextBoxBlePointName.Text
            _blepoint.Distance = RichTextBoxDistance.Text
            _blepoint.PeriodOfTime = RichTextBoxPeriodOfTime.Text
            _blepoint.Comment = RichTextBoxComment.Text
            ' The grid's DataSource is the same Beacons list RefreshItems bound, so beacon changes
            ' made in the dialog are kept.
            _blepoint.Beacons = DataGridView1.DataSource
            Return _blepoint
        Else
            Return Nothing
        End If
    End Function


    ''' <summary>
    ''' Same setup as ShowDialog, but the form stays open after this returns.
    ''' </summary>
    Public Overloads Function Show(pBlePoint As clsBlePoint, Optional pNewBlePoint As Boolean = False) As clsBlePoint           'added 20.10.2019
        _show = True
        If pNewBlePoint = False Then                                                   'added 20.10.2019
            ' Bestehendes Blepoint bearbeiten
            If Not IsNothing(pBlePoint) Then                                    'added 20.10.2019
                _blepoint = pBlePoint                                           'added 20.10.2019
                RichTextBoxBlePointName.Text = _blepoint.BlePointName   'added 20.10.2019
                DataGridView1.DataSource = _blepoint.Beacons            'added 20.10.2019
                Dim myscript As clsScript
                For Each myscript In _blepoint.PowershellScripts
                    RichTextBoxPowerShellScript.Text = myscript.PowerShellScriptName
                    Exit For
                Next
                RichTextBoxDistance.Text = _blepoint.Distance           'added 20.10.2019
                RichTextBoxPeriodOfTime.Text = _blepoint.PeriodOfTime   'added 19.03.2020
                RichTextBoxComment.Text = _blepoint.Comment             'added 20.10.2019
            End If
        Else
            ' Neues BlePoint anlegen
            _blepoint = New clsBlePoint
            ' Datenbank nach vorhandenen Gerätenamen befragen:
            Dim mylist As List(Of clsBlePoint) = XmlObject(Of clsBlePoint).LoadAll
            Dim myBlePointName As String = "BlePoint"
            Dim myCounter As String = 1
            Dim i As Integer
            For i = 0 To mylist.Count - 1
                If myBlePointName & myCounter.ToString = mylist(i).BlePointName Then
                    myCounter += 1
                    i = -1 ' Startet die Schleife erneut
                End If
            Next
            RichTextBoxBlePointName.Text = myBlePointName & myCounter.ToString
            RichTextBoxDistance.Text = 3
            RichTextBoxPeriodOfTime.Text = 60
            RichTextBoxComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy")
        End If

        ' Modeless: returns immediately, so on a fresh form _canceled is still True below and
        ' Nothing is returned; saving happens later in ButtonSave_Click.
        MyBase.Show()
        ' Keine verändernden Actions definiert! !! Rückgabe leer, um Race Condition zur vermeiden
        If Not IsNothing(_blepoint) And _canceled = False Then            'added 20.10.2019
            _blepoint.BlePointName = RichTextBoxBlePointName.Text
            _blepoint.Distance = RichTextBoxDistance.Text
            _blepoint.PeriodOfTime = RichTextBoxPeriodOfTime.Text
            _blepoint.Comment = RichTextBoxComment.Text
            _blepoint.Beacons = DataGridView1.DataSource
            Return _blepoint
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Binds the grid and sets the script button caption once the fields have been filled by Show
    ''' or ShowDialog.
    ''' </summary>
    Private Sub FormBlePointAlter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshItems()      'new 20.01.2021
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' In Show mode the fields are copied and the point is saved here; in ShowDialog mode
    ''' ShowDialog copies them after Close. _canceled must be cleared before Close so ShowDialog
    ''' sees it.
    ''' </summary>
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        If _show = True Then
            _blepoint.BlePointName = RichTextBoxBlePointName.Text
            _blepoint.Distance = RichTextBoxDistance.Text
            _blepoint.PeriodOfTime = RichTextBoxPeriodOfTime.Text
            _blepoint.Comment = RichTextBoxComment.Text
            _blepoint.Beacons = DataGridView1.DataSource
            ' Aktion: Save DB
            XmlObject(Of clsBlePoint).Save(_blepoint)
        End If

        RaiseEvent ItemChanged(Me, EventArgs.Empty)
        _canceled = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets the user pick a script; a selection replaces the list's contents, so the point holds at
    ''' most one script.
    ''' </summary>
    Private Sub ButtonAddPowerShellScript_Click(sender As Object, e As EventArgs) Handles ButtonAddPowerShellScript.Click
        Dim myFrmSelect As New FormPowerShellScriptSelect
        Dim myList As New List(Of clsScript)
        ' Skripte von Blepoint ermitteln...
        If Not IsNothing(_blepoint.PowershellScripts) Then
            myList = _blepoint.PowershellScripts
        Else
            myList = New List(Of clsScript)
        End If
        ' The selector receives the point's own script list, or an empty one when it is Nothing.
        Dim myScript As clsScript = myFrmSelect.ShowDialog(myList)
        If Not IsNothing(myScript) Then
            _blepoint.PowershellScripts.Clear()
            _blepoint.PowershellScripts.Add(myScript)         ' Neues Skript hinzufügen
            RichTextBoxPowerShellScript.Text = myScript.PowerShellScriptName
        End If
        RefreshItems()
    End Sub

    ''' <summary>
    ''' Passes the currently bound beacons to the selector, then appends the chosen beacon to
    ''' _blepoint.Beacons, which the grid shows after RefreshItems.
    ''' </summary>
    Private Sub ButtonAddBeacon_Click(sender As Object, e As EventArgs) Handles ButtonAddBeacon.Click
        Dim myFrmSelect As New FormBeaconSelect
        Dim myList As New List(Of clsBeacon)
        ' Beacons von Blepoint ermitteln...
        If Not IsNothing(DataGridView1.DataSource) Then             'added 03.12.2019
            ' Add Beacon        'added 03.12.2019
            myList = DataGridView1.DataSource                       'added 03.12.2019
        Else
            myList = New List(Of clsBeacon)
        End If

        Dim myBeacon As clsBeacon = myFrmSelect.ShowDialog(myList)                     'added 03.12.2019
        If Not IsNothing(myBeacon) Then                       'added 03.12.2019
            _blepoint.Beacons.Add(myBeacon)                                          'added 03.12.2019
        End If
        RefreshItems()      'new 20.01.2021
    End Sub

    ''' <summary>
    ''' Opens the beacon editor in create mode, saves the new beacon to the XML store, then attaches
    ''' it to this point.
    ''' </summary>
    Private Sub ButtonAddNewBeacon_Click(sender As Object, e As EventArgs) Handles ButtonAddNewBeacon.Click
        Dim myFrm As New FormBeaconAlter
        Dim myBeacon As clsBeacon = myFrm.ShowDialog(Nothing, True)
        If Not IsNothing(myBeacon) Then
            XmlObject(Of clsBeacon).Save(myBeacon)
            ' Hinzufügen zur Blepoint-Liste
            _blepoint.Beacons.Add(myBeacon)         ' Neues Beacon hinzufügen
        End If
        RefreshItems()      'new 20.01.2021
    End Sub

    ''' <summary>
    ''' Edits the point's first script; with no script, myScript stays Nothing and nothing happens.
    ''' </summary>
    Private Sub ButtonEditPowerShellScript_Click(sender As Object, e As EventArgs) Handles ButtonEditPowerShellScript.Click
        Dim myScript As clsScript = Nothing
        For Each myScript In _blepoint.PowershellScripts
            Exit For
        Next
        If Not IsNothing(myScript) Then
            Dim myFrm As New FormPowerShellScriptAlter
            Dim myScriptNeu As clsScript = myFrm.ShowDialog(myScript, False, Nothing)
            ' Löschen und neu eintragen, da keine ID
            If Not IsNothing(myScriptNeu) And myScript.Equals(myScriptNeu) Then     '15.03.2020
                Dim myIndex As Integer = _blepoint.PowershellScripts.IndexOf(myScript)
                If myIndex > -1 Then
                    _blepoint.PowershellScripts(myIndex) = myScriptNeu
                End If
            End If
            ' Speichern in XML-Datei
            If Not IsNothing(myScript) Then
                ' Stores the script held in myScript and shows its name in the text box.
                XmlObject(Of clsScript).Save(myScript)
                RichTextBoxPowerShellScript.Text = myScript.PowerShellScriptName
            End If
        End If

    End Sub

    Private Sub ButtonRemovePowerShellScript_Click(sender As Object, e As EventArgs) Handles ButtonRemovePowerShellScript.Click
        ' Detaching the script leaves the point with an empty list; RefreshItems switches the
        ' button caption back to "Add".
        _blepoint.PowershellScripts.Clear()
        RichTextBoxPowerShellScript.Text = ""
        RefreshItems()      'new 20.01.2021
    End Sub

    ''' <summary>
    ''' Edits the beacon selected in the grid, replaces the list entry as for scripts, and stores
    ''' the beacon in the XML file.
    ''' </summary>
    Private Sub ButtonEditBeacon_Click(sender As Object, e As EventArgs) Handles ButtonEditBeacon.Click
        Dim myBeacon As clsBeacon = GetSelectedItem()
        If Not IsNothing(myBeacon) Then
            Dim myFrm As New FormBeaconAlter
            Dim myBeaconNeu As clsBeacon = myFrm.ShowDialog(myBeacon, False)
            ' Löschen und neu eintragen, da keine ID
            If Not IsNothing(myBeaconNeu) And myBeacon.Equals(myBeaconNeu) Then
                Dim myIndex As Integer = _blepoint.Beacons.IndexOf(myBeacon)
                If myIndex > -1 Then
                    _blepoint.Beacons(myIndex) = myBeaconNeu
                    RefreshItems()
                End If
            End If
            ' Speichern in XML-Datei
            If Not IsNothing(myBeacon) Then
                XmlObject(Of clsBeacon).Save(myBeacon)
            End If
        End If
    End Sub

    Private Sub ButtonRemoveBeacon_Click(sender As Object, e As EventArgs) Handles ButtonRemoveBeacon.Click
        ' DeleteSelectedItem has already refreshed the grid; the message only reports the result.
        Dim myResult As Boolean = DeleteSelectedItem()
        If myResult Then   ' Message to remove
            MsgBox("Removed successefully.")
            RefreshItems()
        Else
            MsgBox("Remove failed.")
            RefreshItems()
        End If
    End Sub

    ''' <summary>
    ''' Prefers a fully selected row and otherwise falls back to the row of the first selected cell;
    ''' the bound item is the clsBeacon behind that row. Returns Nothing when nothing is selected.
    ''' </summary>
    Private Function GetSelectedItem() As clsBeacon
        ' Liefert markierten Eintrag aus Grid
        If Not IsNothing(DataGridView1.SelectedRows) AndAlso DataGridView1.SelectedRows.Count > 0 Then
            Return DataGridView1.SelectedRows(0).DataBoundItem
        ElseIf Not IsNothing(DataGridView1.SelectedCells) AndAlso DataGridView1.SelectedCells.Count > 0 Then
            Return DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).DataBoundItem
        End If
        Return Nothing
    End Function

    Private Function DeleteSelectedItem() As Boolean
        Dim mySettings As clsBeacon = GetSelectedItem()
        ' List.Remove returns False when the item is not in the list, including when no row was
        ' selected.
        If _blepoint.Beacons.Remove(mySettings) Then
            Me.RefreshItems()
            Return True
        Else
            Me.RefreshItems()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rebinds the grid to _blepoint.Beacons and adjusts the script button caption.
    ''' </summary>
    Private Sub RefreshItems()
        With DataGridView1
            .DataBindings.Clear()
            ' Clearing DataSource before setting it again makes the grid rebind, because a plain
            ' List raises no change notifications and reusing the same reference would not show
            ' added or removed beacons.
            .DataSource = Nothing
            .DataMember = Nothing
            .DataSource = _blepoint.Beacons
            .AutoResizeColumns()
        End With

        ' The loop only checks whether any script exists: on the first item it sets the "Change"
        ' caption and leaves the Sub.
        For Each myScript As clsScript In _blepoint.PowershellScripts
            ButtonAddPowerShellScript.Text = "Change PowerShell Script:"
            Exit Sub
        Next
        ButtonAddPowerShellScript.Text = "Add PowerShell Script:"
    End Sub

    ' Event: ItemChanged
    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)

End Class
