''' <summary>
''' Edits one scanner record: its name, type, comment, active flag, activity list and the connection
''' settings for its type. Callers open the form through ShowDialog or Show. Both fill the type list
''' and the controls from a given scanner, or from a fresh one with a free default name. The
''' handlers then work on the shared _scanner field, and Save or Cancel sets _canceled and closes
''' the form. After the modal dialog closes, ShowDialog copies the controls onto the scanner and
''' returns it, or Nothing on cancel. Opened through Show, SaveScanner writes the scanner to the XML
''' store itself, and new or edited activities are stored as they change.
''' </summary>
Public Class FormScannerAlter

#Region "Privat properties"

    ''' <summary>
    ''' The scanner being edited, shared by every handler. The activity grid is bound straight to
    ''' its Activities list, so adds and removes change that list directly.
    ''' </summary>
    Private _scanner As clsScanner = Nothing
    ''' <summary>
    ''' Starts as True, so closing the window any way other than Save counts as a cancel and
    ''' ShowDialog returns Nothing.
    ''' </summary>
    Private _canceled As Boolean = True
    ''' <summary>
    ''' Set only by Show. It makes SaveScanner copy the controls and write the scanner to the XML
    ''' store, because that path has no caller waiting for a return value.
    ''' </summary>
    Private _show As Boolean = False
    ''' <summary>
    ''' Kept only so it can be passed on to the Panda settings dialog.
    ''' </summary>
    Private _isNew As Boolean = False

#End Region

#Region "Events"

    ''' <summary>
    ''' Raised by SaveScanner on every save, whether or not the scanner itself was written to the
    ''' store.
    ''' </summary>
    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)

#End Region

#Region "Public properties"
    ''' <summary>
    ''' Show Dialog
    ''' this opens / creates a scanner that can be edited and returns after the close event the changed scanner
    ''' the parameters given in the args define the following things: if a null value is passed as first parameter
    ''' and the second parameter is true as well a new scanner is created. Is null passed but the second parameter
    ''' does not set to true only null is returned because any values are changeable.
    ''' </summary>
    Public Overloads Function ShowDialog(pScanner As clsScanner, Optional pNewScanner As Boolean = False) As clsScanner
        ' The type list is filled on each call. The Panda entry is offered only when the value
        ' read for PANDA is anything other than the default "NO".
        _isNew = pNewScanner
        For Each lStype As clsScanner.ScannerTypes In [Enum].GetValues(GetType(clsScanner.ScannerTypes))
            If lStype.ToString = "Panda" Then
                If Not CPread("PANDA", "NO") = "NO" Then
                    ComboBoxScannerType.Items.Add(lStype.ToString)
                End If
            Else
                ComboBoxScannerType.Items.Add(lStype.ToString)
            End If

        Next

        If Not pNewScanner Then
            If Not IsNothing(pScanner) Then
                _scanner = pScanner
                RichTextBoxScannerName.Text = _scanner.ScannerName
                ' Setting the text can select a matching list entry and raise
                ' SelectedIndexChanged, which writes ScannerType back onto _scanner, so _scanner
                ' must be assigned before this line.
                ComboBoxScannerType.Text = _scanner.ScannerTypeString
                DataGridViewActivities.DataSource = _scanner.Activities
                RichTextBoxComment.Text = _scanner.Comment
                CheckBoxActive.Checked = _scanner.Active

                ' Shows the settings button from the stored type, independent of whether the combo
                ' text matched an entry.
                Call RefreshSettingButtons(_scanner)
            Else
                ComboBoxScannerType.SelectedIndex = 0
                ButtonRS232Settings.Visible = False
            End If

        Else
            ' The new scanner must exist before SelectedIndex is set, because the
            ' SelectedIndexChanged handler writes the chosen type onto _scanner.
            _scanner = New clsScanner()
            ComboBoxScannerType.SelectedIndex = 0
            RichTextBoxComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy")
            ' Finds the lowest free "ScannerN" name among the stored scanners. A match bumps the
            ' number, and setting i to -1 restarts the scan from index 0 after Next. With stored
            ' names Scanner2 and Scanner1, the loop finds Scanner1 (number 2), restarts, finds
            ' Scanner2 (number 3), then scans clean and yields "Scanner3".
            Dim lScanners = XmlObject(Of clsScanner).LoadAll()
            Dim lName As String = "Scanner"
            Dim lNumber As Integer = 1
            For i = 0 To lScanners.Count - 1
                If lName & lNumber.ToString = lScanners(i).ScannerName Then
                    lNumber += 1
                    i = -1
                End If
            Next
            RichTextBoxScannerName.Text = lName & lNumber.ToString
        End If
        ' Blocks until the form closes. By then Save or Cancel has set _canceled.
        Call MyBase.ShowDialog()
        ' On confirm, the control values overwrite the scanner's fields, and the same object that
        ' was passed in (or created) is returned.
        If Not IsNothing(_scanner) And Not _canceled Then
            _scanner.ScannerName = RichTextBoxScannerName.Text
            _scanner.ScannerTypeString = ComboBoxScannerType.Text
            _scanner.Activities = DataGridViewActivities.DataSource
            _scanner.Comment = RichTextBoxComment.Text
            _scanner.Active = CheckBoxActive.Checked
            Return _scanner
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Non-modal variant. It offers all enum types without the PANDA check, and sets _show so that
    ''' Save persists the scanner from SaveScanner.
    ''' </summary>
    Public Overloads Function Show(pScanner As clsScanner, Optional pNewScanner As Boolean = False) As clsScanner
        _isNew = pNewScanner
        _show = True
        For Each lStype As clsScanner.ScannerTypes In [Enum].GetValues(GetType(clsScanner.ScannerTypes))
            ComboBoxScannerType.Items.Add(lStype.ToString)
        Next

        If Not pNewScanner Then
            If Not IsNothing(pScanner) Then
                _scanner = pScanner
                RichTextBoxScannerName.Text = _scanner.ScannerName
                ComboBoxScannerType.Text = _scanner.ScannerTypeString
                DataGridViewActivities.DataSource = _scanner.Activities
                RichTextBoxComment.Text = _scanner.Comment
                CheckBoxActive.Checked = _scanner.Active

                Call RefreshSettingButtons(_scanner)
            Else
                ComboBoxScannerType.SelectedIndex = 0
                ButtonRS232Settings.Visible = False
            End If

        Else
            _scanner = New clsScanner()
            ComboBoxScannerType.SelectedIndex = 0
            RichTextBoxComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy")
            Dim lScanners = XmlObject(Of clsScanner).LoadAll()
            Dim lName As String = "Scanner"
            Dim lNumber As Integer = 1
            For i = 0 To lScanners.Count - 1
                If lName & lNumber.ToString = lScanners(i).ScannerName Then
                    lNumber += 1
                    i = -1
                End If
            Next
            RichTextBoxScannerName.Text = lName & lNumber.ToString
        End If
        ' Show returns at once, so the lines below run before the user acts. With _canceled still
        ' at its initial True, this call returns Nothing, and saving happens later in SaveScanner.
        Call MyBase.Show()
        If Not IsNothing(_scanner) And Not _canceled Then
            _scanner.ScannerName = RichTextBoxScannerName.Text
            _scanner.ScannerTypeString = ComboBoxScannerType.Text
            _scanner.Activities = DataGridViewActivities.DataSource
            _scanner.Comment = RichTextBoxComment.Text
            _scanner.Active = CheckBoxActive.Checked
            Return _scanner
        Else
            Return Nothing
        End If
    End Function

#End Region

#Region "Public functions"

#End Region

#Region "Private functions"

#End Region

#Region "Events"

    ''' <summary>
    ''' Passes the activities currently bound to the grid to the selection form. A chosen activity
    ''' is appended to the scanner's list and the grid is rebound.
    ''' </summary>
    Private Sub ButtonAddActivity_Click(sender As Object, e As EventArgs) Handles ButtonAddActivity.Click
        Dim lShow As New FormActivitySelect

        Dim lAlreadySelectedActivities As List(Of clsActivity) = New List(Of clsActivity)

        If Not IsNothing(DataGridViewActivities.DataSource) Then
            lAlreadySelectedActivities = DataGridViewActivities.DataSource
        Else
            lAlreadySelectedActivities = New List(Of clsActivity)
        End If


        ' Nothing means no activity was chosen, and the list stays unchanged.
        Dim lActivity As clsActivity = lShow.ShowDialog(lAlreadySelectedActivities)
        If Not IsNothing(lActivity) Then
            _scanner.Activities.Add(lActivity)
        End If
        Call RefreshItems()
    End Sub

    ''' <summary>
    ''' A newly created activity is written to the XML store at once, so it persists even if this
    ''' scanner dialog is later cancelled.
    ''' </summary>
    Private Sub ButtonAddNewActivity_Click(sender As Object, e As EventArgs) Handles ButtonAddNewActivity.Click
        Dim lShow As New FormActivityAlter
        Dim lActivity As clsActivity = lShow.ShowDialog(New clsActivity, True)
        If Not IsNothing(lActivity) Then
            XmlObject(Of clsActivity).Save(lActivity)
            _scanner.Activities.Add(lActivity)
        End If
        Call RefreshItems()
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        ' The COM-port clash check runs only for an active RS232 scanner. Other stored scanners
        ' count only if they are active and have a different GUID, so the scanner being edited is
        ' not compared with itself. Ports compare after trimming and lowercasing, so " COM3"
        ' equals "com3".
        If ComboBoxScannerType.Text = clsScanner.ScannerTypes.RS232.ToString And CheckBoxActive.Checked Then
            Dim lScanners = XmlObject(Of clsScanner).LoadAll()
            For i = 0 To lScanners.Count - 1
                If lScanners(i).Active And
                        Trim(lScanners(i).RS232Setting.COMPort).ToLower = Trim(_scanner.RS232Setting.COMPort).ToLower And
                        lScanners(i).GUID <> _scanner.GUID Then
                    ' Only the first clash prompts. Yes saves and closes. No returns with the form
                    ' still open and _canceled unchanged.
                    If MsgBox("The selected COM-Port is already in use in another active scanner, this can cause problems. Continue anyway?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        _canceled = False
                        Call SaveScanner()
                        Me.Close()
                        Exit Sub
                    Else
                        Exit Sub
                    End If
                End If
            Next
            ' No clash was found among the stored scanners.
            _canceled = False
            Call SaveScanner()
            Me.Close()
            Exit Sub
        End If
        _canceled = False
        Call SaveScanner()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes to the XML store only on the Show path. On the ShowDialog path the caller receives
    ''' the scanner from ShowDialog instead.
    ''' </summary>
    Private Sub SaveScanner()
        If _show Then
            _scanner.ScannerName = RichTextBoxScannerName.Text
            _scanner.ScannerTypeString = ComboBoxScannerType.Text
            _scanner.Activities = DataGridViewActivities.DataSource
            _scanner.Comment = RichTextBoxComment.Text
            _scanner.Active = CheckBoxActive.Checked
            XmlObject(Of clsScanner).Save(_scanner)
        End If
        RaiseEvent ItemChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Closing with _canceled True makes ShowDialog return Nothing. Edits already made to the
    ''' shared scanner's lists or settings objects are not undone.
    ''' </summary>
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub

    Private Sub ButtonActivity_Click(sender As Object, e As EventArgs) Handles ButtonRemoveActivity.Click
        ' Both outcomes rebind the grid, so it always reflects the scanner's list.
        If DeleteSelectedItem() Then
            MsgBox("Removed successfully.")
            Call RefreshItems()
        Else
            MsgBox("Remove failed.")
            Call RefreshItems()
        End If
    End Sub

    Private Function DeleteSelectedItem() As Boolean
        ' GetSelectedItem can return Nothing. Remove then finds no equal item and returns False,
        ' which reports "Remove failed."
        Dim lActivity As clsActivity = GetSelectedItem()
        If _scanner.Activities.Remove(lActivity) Then
            Return True
        Else
            ' Assigning to the function name sets the return value to False.
            DeleteSelectedItem = False
        End If
    End Function

    ''' <summary>
    ''' Prefers a fully selected row and falls back to the row of the first selected cell. Returns
    ''' Nothing when nothing is selected.
    ''' </summary>
    Private Function GetSelectedItem() As clsActivity
        If Not IsNothing(DataGridViewActivities.SelectedRows) AndAlso DataGridViewActivities.SelectedRows.Count > 0 Then
            Dim lDataBoundItem As clsActivity = CType(DataGridViewActivities.SelectedRows(0).DataBoundItem, clsActivity)
            Return lDataBoundItem
        ElseIf Not IsNothing(DataGridViewActivities.SelectedCells) AndAlso DataGridViewActivities.SelectedCells.Count > 0 Then
            Dim lDataBoundItem As clsActivity = CType(DataGridViewActivities.Rows(DataGridViewActivities.SelectedCells(0).RowIndex).DataBoundItem, clsActivity)
            Return lDataBoundItem
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Shows the one settings button that matches the chosen type text and records that type on
    ''' _scanner. Panda and scanTXM share the Panda button with different captions. Text matching no
    ''' type hides all buttons and leaves ScannerType unchanged.
    ''' </summary>
    Private Sub ComboBoxScannerType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxScannerType.SelectedIndexChanged

        If ComboBoxScannerType.Text = clsScanner.ScannerTypes.RS232.ToString Then
            ButtonRS232Settings.Visible = True
            ButtonBLESettings.Visible = False
            ButtonPandaSettings.Visible = False
            ButtonZebraSettings.Visible = False
            _scanner.ScannerType = clsScanner.ScannerTypes.RS232
        ElseIf ComboBoxScannerType.Text = clsScanner.ScannerTypes.BLE.ToString Then
            ButtonBLESettings.Visible = True
            ButtonRS232Settings.Visible = False
            ButtonPandaSettings.Visible = False
            ButtonZebraSettings.Visible = False
            _scanner.ScannerType = clsScanner.ScannerTypes.BLE
        ElseIf ComboBoxScannerType.Text = clsScanner.ScannerTypes.Panda.ToString Then
            ButtonBLESettings.Visible = False
            ButtonRS232Settings.Visible = False
            ButtonPandaSettings.Visible = True
            ButtonZebraSettings.Visible = False
            ButtonPandaSettings.Text = "Panda Settings"
            _scanner.ScannerType = clsScanner.ScannerTypes.Panda
        ElseIf ComboBoxScannerType.Text = clsScanner.ScannerTypes.scanTXM.ToString Then
            ButtonBLESettings.Visible = False
            ButtonRS232Settings.Visible = False
            ButtonPandaSettings.Visible = True
            ButtonZebraSettings.Visible = False
            ButtonPandaSettings.Text = "scanTXM Settings"
            _scanner.ScannerType = clsScanner.ScannerTypes.scanTXM
        ElseIf ComboBoxScannerType.Text = clsScanner.ScannerTypes.Zebra.ToString Then
            ButtonBLESettings.Visible = False
            ButtonRS232Settings.Visible = False
            ButtonPandaSettings.Visible = False
            ButtonZebraSettings.Visible = True
            _scanner.ScannerType = clsScanner.ScannerTypes.Zebra
        Else
            ButtonRS232Settings.Visible = False
            ButtonBLESettings.Visible = False
            ButtonPandaSettings.Visible = False
            ButtonZebraSettings.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Same button layout as the combo handler, but driven by the scanner's stored type and without
    ''' changing the scanner.
    ''' </summary>
    Private Sub RefreshSettingButtons(ByVal pScanner As ScanTX.clsScanner)

        If pScanner.ScannerType = clsScanner.ScannerTypes.RS232 Then
            ButtonRS232Settings.Visible = True
            ButtonBLESettings.Visible = False
            ButtonPandaSettings.Visible = False
            ButtonZebraSettings.Visible = False
        ElseIf pScanner.ScannerType = clsScanner.ScannerTypes.BLE Then
            ButtonBLESettings.Visible = True
            ButtonRS232Settings.Visible = False
            ButtonPandaSettings.Visible = False
            ButtonZebraSettings.Visible = False
        ElseIf pScanner.ScannerType = clsScanner.ScannerTypes.Panda Then
            ButtonRS232Settings.Visible = False
            ButtonBLESettings.Visible = False
            ButtonPandaSettings.Visible = True
            ButtonZebraSettings.Visible = False
            ButtonPandaSettings.Text = "Panda Settings"
        ElseIf pScanner.ScannerType = clsScanner.ScannerTypes.scanTXM Then
            ButtonRS232Settings.Visible = False
            ButtonBLESettings.Visible = False
            ButtonPandaSettings.Visible = True
            ButtonZebraSettings.Visible = False
            ButtonPandaSettings.Text = "scanTXM Settings"
        ElseIf pScanner.ScannerType = clsScanner.ScannerTypes.Zebra Then
            ButtonRS232Settings.Visible = False
            ButtonBLESettings.Visible = False
            ButtonPandaSettings.Visible = False
            ButtonZebraSettings.Visible = True
        Else
            ButtonRS232Settings.Visible = False
            ButtonBLESettings.Visible = False
            ButtonPandaSettings.Visible = False
            ButtonZebraSettings.Visible = False
        End If



    End Sub

    Private Sub ButtonRS232Settings_Click(sender As Object, e As EventArgs) Handles ButtonRS232Settings.Click
        Dim lShow As New FormRS232Settings
        ' Each settings dialog returns Nothing when it is dismissed without a result. Only a
        ' non-Nothing result replaces the scanner's current settings.
        Dim lSettings = lShow.ShowDialog(_scanner.RS232Setting)
        If Not IsNothing(lSettings) Then
            _scanner.RS232Setting = lSettings
        End If
    End Sub

    Private Sub ButtonBLESettings_Click(sender As Object, e As EventArgs) Handles ButtonBLESettings.Click
        Dim lShow As New FormBLESettings
        Dim lSettings = lShow.ShowDialog(_scanner.BLESetting)
        If Not IsNothing(lSettings) Then
            _scanner.BLESetting = lSettings
        End If
    End Sub

    Private Sub ButtonPandaSettings_Click(sender As Object, e As EventArgs) Handles ButtonPandaSettings.Click
        Dim lShow As New FormPandaSettings
        ' Unlike the other settings forms, this one receives the whole scanner and the new-scanner
        ' flag.
        Dim lSettings = lShow.ShowDialog(_scanner, _isNew)
        If Not IsNothing(lSettings) Then
            _scanner.PandaSetting = lSettings
        End If
    End Sub

    Private Sub ButtonZebraSettings_Click(sender As Object, e As EventArgs) Handles ButtonZebraSettings.Click
        Dim lShow As New FormSymbolScanner
        Dim lSettings = lShow.ShowDialog(_scanner.ZebraSetting)
        If Not IsNothing(lSettings) Then
            _scanner.ZebraSetting = lSettings
        End If
    End Sub

    Private Sub ButtonEditActivity_Click(sender As Object, e As EventArgs) Handles ButtonEditActivity.Click
        Dim lEditItem As clsActivity = GetSelectedItem()
        If Not IsNothing(lEditItem) Then
            Dim lForm As New FormActivityAlter
            Dim lActivity As clsActivity = lForm.ShowDialog(lEditItem, False)
            ' The list slot is replaced only when the dialog returns an activity equal to the one
            ' edited. IndexOf then locates it by the same equality.
            If Not IsNothing(lActivity) And lEditItem.Equals(lActivity) Then
                Dim lIndex As Integer = _scanner.Activities.IndexOf(lEditItem)
                If lIndex > -1 Then
                    _scanner.Activities(lIndex) = lActivity
                    Call RefreshItems()
                End If
            End If
            ' The edited activity and each of its transactions are written to the XML store even
            ' when the dialog returned Nothing.
            If Not IsNothing(lEditItem) Then
                XmlObject(Of clsActivity).Save(lEditItem)
                For i = 0 To lEditItem.Transactions.Count - 1
                    XmlObject(Of clsTransaction).Save(lEditItem.Transactions.Item(i))
                Next

            End If

        End If
    End Sub

    ''' <summary>
    ''' Clearing DataSource before reassigning the same list makes the grid rebuild its rows. A
    ''' plain List raises no change notifications, and reassigning the same reference would not
    ''' refresh the grid.
    ''' </summary>
    Private Sub RefreshItems()
        With DataGridViewActivities
            .DataBindings.Clear()
            .DataSource = Nothing
            .DataMember = Nothing
            .DataSource = _scanner.Activities
            .AutoResizeColumns()
        End With
    End Sub

    ''' <summary>
    ''' Binds the grid once the form loads, after ShowDialog or Show has set _scanner.
    ''' </summary>
    Private Sub FormScannerAlter_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call RefreshItems()
    End Sub

    Private Sub ButtonTest_Click(sender As Object, e As EventArgs)
        Dim lFrom As New FormSymbolScanner
        lFrom.ShowDialog()
    End Sub

#End Region
End Class
