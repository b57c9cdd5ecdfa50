' Records and replays browser automation scripts in a modal dialog that hosts a WebBrowser control
' and edits the script's steps in a grid. ShowDialog loads or creates a clsWebScript, shows the
' form, and returns the script only if the save button has run. While recording, clicks and key
' presses in the page or its frames, plus the navigation buttons, append clsControlElement steps
' to a binding list that backs the grid. Replay walks that list on the UI thread. Steps that can
' load a page make the next step wait, and the wait ends when DocumentCompleted sets
' _isDocumentCompleted, which Navigate clears. Saving writes the script and its steps and deletes
' the steps removed in the grid.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Threading
Imports mshtml

Public Class FormWebScriptCreate

    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Script being edited. ShowDialog sets it before the form loads, because Load reads its
    ''' DefaultUrl.
    ''' </summary>
    Friend _webScript As clsWebScript = Nothing
    ''' <summary>
    ''' Steps removed through the minus or clean-all buttons. ButtonSaveWebScript_Click deletes
    ''' their stored records after saving the remaining steps.
    ''' </summary>
    Friend _controlElementToDeleteList As List(Of ScanTX.clsControlElement) = Nothing
    ''' <summary>
    ''' Stays True until ButtonSaveWebScript_Click runs, so closing the form without saving makes
    ''' ShowDialog return Nothing.
    ''' </summary>
    Friend _canceled As Boolean = True
    Friend _show As Boolean = False
    ''' <summary>
    ''' Milliseconds per sleep in WaitForComplete, recomputed from the time-lapse box before each
    ''' replay step.
    ''' </summary>
    Friend _elapsedTime As Integer = 0
    Friend _isCollapsed As Boolean
    ''' <summary>
    ''' Controls whether RefreshDataGridView shows the Result column; the info button toggles it.
    ''' </summary>
    Friend _isShowResult As Boolean
    Friend _isNewWindow As Boolean
    ''' <summary>
    ''' Cleared by Navigate and by a DocumentCompleted that arrives before the browser is ready, and
    ''' set when the top-level document finishes; WaitForComplete polls it.
    ''' </summary>
    Friend _isDocumentCompleted As Boolean
    ''' <summary>
    ''' True while recording. Navigation and page event handlers append steps only then, and Play is
    ''' refused.
    ''' </summary>
    Friend _isRecordEnabled As Boolean
    ''' <summary>
    ''' Set while a replay runs; it blocks a second Play and the Record toggle.
    ''' </summary>
    Friend _isWebScriptRunning As Boolean
    ''' <summary>
    ''' Checked by RunWebScript on entry and before each step. Stop and FormClosing set it, and Play
    ''' clears it.
    ''' </summary>
    Friend _isStopAllEnabled As Boolean

    ''' <summary>
    ''' Recently focused DOM elements. Only the last entry is compared, so a repeated key-up on the
    ''' same field updates the last step instead of adding one.
    ''' </summary>
    Friend _elementList As List(Of IHTMLElement)
    Friend _frameList As List(Of String)

    ''' <summary>
    ''' Read only by IsFrameExist.
    ''' </summary>
    Friend _iframes As HtmlElementCollection
    ''' <summary>
    ''' Top-level DOM captured in DocumentCompleted. Replay steps search it, and recording reads its
    ''' active element.
    ''' </summary>
    Friend _document As HTMLDocument = Nothing

    ''' <summary>
    ''' Grid data source holding the steps being edited or replayed.
    ''' </summary>
    Friend _bindingListControlElement As BindingList(Of ScanTX.clsControlElement) = Nothing

    Private Sub FormWebScriptCreate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not WebBrowserEmulator.IsBrowserEmulationSet() Then WebBrowserEmulator.SetBrowserEmulationVersion()
        WebBrowserEmulator.SetBrowserEmulationVersion()

        ' GotFocus is wired by hand here and removed again in FormClosing.
        AddHandler WebBrowser1.GotFocus, AddressOf WebBrowser1_GotFocus

        ' This worker polls every 200 ms and closes the form when the browser has no URL or
        ' reading the URL throws; FormClosing cancels it.
        BackgroundWorkerCheckBrowser.WorkerSupportsCancellation = True
        BackgroundWorkerCheckBrowser.RunWorkerAsync()

        ' This worker only sleeps in 200 ms steps until it is cancelled.
        BackgroundWorkerCheckFrames.WorkerSupportsCancellation = True
        BackgroundWorkerCheckFrames.RunWorkerAsync()

        WebBrowser1.ScriptErrorsSuppressed = True
        WebBrowser1.AllowWebBrowserDrop = False
        WebBrowser1.IsWebBrowserContextMenuEnabled = False
        WebBrowser1.WebBrowserShortcutsEnabled = True

        ' _isCollapsed was set by ShowDialog before Load runs.
        CollapsConsole(_isCollapsed)

        If Not [String].IsNullOrEmpty(_webScript.DefaultUrl.ToString()) Then
            WebBrowser1.Navigate(_webScript.DefaultUrl.ToString())
        End If

        ' These lists are created here, not at declaration, so recording and row deletion rely on
        ' Load having run.
        _elementList = New List(Of IHTMLElement)
        _controlElementToDeleteList = New List(Of clsControlElement)
        ' The first call adds the action combo column and hides the raw columns.
        RefreshDataGridView()
    End Sub

    ''' <summary>
    ''' Shows the form modally and returns the edited script once the save button has been pressed,
    ''' or Nothing when the form closes without saving. With pNewWebScript a fresh script gets a
    ''' generated name and a creation comment; otherwise the fields are filled from pWebScript.
    ''' </summary>
    Public Overloads Function ShowDialog(pWebScript As clsWebScript, Optional pNewWebScript As Boolean = False, Optional pIsConsoleCollapsed As Boolean = False) As clsWebScript
        _isCollapsed = pIsConsoleCollapsed

        If Not pNewWebScript Then
            If Not IsNothing(pWebScript) Then
                _webScript = pWebScript
                TextBoxWebScriptName.Text = _webScript.WebScriptName
                TextBoxComment.Text = _webScript.Comment
                TextBoxMiliseconds.Text = _webScript.TimeLapse
                TextBoxTimeout.Text = _webScript.Timeout
                TextBoxSource.Text = _webScript.Source

                ' The grid is bound to a BindingList built over the script's steps. RunWebScript,
                ' the recording handlers and the save button all work on this binding list.
                _bindingListControlElement = New BindingList(Of ScanTX.clsControlElement)(_webScript.ControlElements)
                DataGridViewControls.DataSource = _bindingListControlElement

            End If

        Else
            _webScript = New clsWebScript()


            ' Generates a name not yet used by any stored script. On a match the number is raised
            ' and i is set to -1, so Next restarts the scan at the first script. With stored names
            ' "Web Script1" and "Web Script2", the first pass hits "Web Script1" and moves to 2,
            ' the second hits "Web Script2" and moves to 3, and the third finds no match, giving
            ' "Web Script3".
            Dim _webscriptList As List(Of clsWebScript) = XmlObject(Of clsWebScript).LoadAll()
            Dim xWebScriptRootName As String = "Web Script"
            Dim xWebScriptNumber As String = "1"
            For i As Integer = 0 To _webscriptList.Count - 1
                If xWebScriptRootName & xWebScriptNumber.ToString = _webscriptList.Item(i).WebScriptName Then
                    ' xWebScriptNumber is a String. The addition converts it to a number, and the
                    ' sum is stored back as text, so "1" becomes "2".
                    xWebScriptNumber += 1
                    i = -1
                End If
            Next
            TextBoxWebScriptName.Text = xWebScriptRootName & xWebScriptNumber.ToString
            TextBoxComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy")
            TextBoxMiliseconds.Text = _webScript.TimeLapse.ToString()
            TextBoxTimeout.Text = _webScript.Timeout.ToString()

            _bindingListControlElement = New BindingList(Of ScanTX.clsControlElement)(_webScript.ControlElements)
            DataGridViewControls.DataSource = _bindingListControlElement


        End If
        ' Blocks until the form closes; FormClosing runs before control returns here.
        ShowDialog()

        Dim xResult As clsWebScript = Nothing
        ' The text boxes are read again after the dialog closes, so edits typed after the last
        ' save still reach the returned script.
        If Not IsNothing(_webScript) And Not _canceled Then
            _webScript.WebScriptName = TextBoxWebScriptName.Text
            _webScript.Comment = TextBoxComment.Text
            ' Converting through Decimal accepts a text such as "120.0"; the TextChanged handlers
            ' below keep these boxes numeric.
            _webScript.TimeLapse = Convert.ToInt32(Convert.ToDecimal(TextBoxMiliseconds.Text))
            _webScript.Timeout = Convert.ToInt32(Convert.ToDecimal(TextBoxTimeout.Text))
            _webScript.Source = TextBoxSource.Text

            ' The steps were set by Save; FormClosing has already released their list.
            xResult = _webScript
        End If
        Return xResult

    End Function

    Private Sub FormWebScriptCreate_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stops recording and any replay. The handler ignores its arguments, so Nothing is passed.
        ButtonStopWebScript_Click(Nothing, Nothing)
        Me._isStopAllEnabled = True
        ' Gives a running replay a moment to see the stop flag before the browser is stopped.
        Threading.Thread.Sleep(100)

        RemoveHandler WebBrowser1.GotFocus, AddressOf WebBrowser1_GotFocus

        If (BackgroundWorkerCheckBrowser.WorkerSupportsCancellation) Then
            ' Cancel the asynchronous operation.
            BackgroundWorkerCheckBrowser.CancelAsync()
        End If
        ' Spins until the cancel request is registered on the worker.
        Do
        Loop Until BackgroundWorkerCheckBrowser.CancellationPending = True
        If (BackgroundWorkerCheckFrames.WorkerSupportsCancellation) Then
            ' Cancel the asynchronous operation.
            BackgroundWorkerCheckFrames.CancelAsync()
        End If
        Do
        Loop Until BackgroundWorkerCheckFrames.CancellationPending = True

        ' Stops loading and waits until the browser no longer reports busy before the binding list
        ' is dropped.
        WebBrowser1.Stop()
        Do While WebBrowser1.IsBusy
        Loop
        _bindingListControlElement = Nothing

    End Sub
    Private Sub BackgroundWorkerCheckBrowser_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerCheckBrowser.DoWork
        Do
            System.Threading.Thread.Sleep(200)
            Try
                ' Close must run on the UI thread, so it goes through Invoke. If that Invoke fails
                ' inside the catch block, the failure is ignored.
                If IsNothing(WebBrowser1.Url) Then
                    Me.Invoke(CType(Sub() Close(), Action))
                End If
            Catch ex As Exception
                Try
                    Me.Invoke(CType(Sub() Close(), Action))
                Catch ex2 As Exception
                End Try
            End Try
        Loop Until BackgroundWorkerCheckBrowser.CancellationPending
    End Sub
    Private Sub BackgroundWorkerCheckFrames_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerCheckFrames.DoWork
        Do
            System.Threading.Thread.Sleep(200)
        Loop Until BackgroundWorkerCheckFrames.CancellationPending
    End Sub

    Private Sub ButtonToggle_Click(sender As Object, e As EventArgs) Handles ButtonToggle.Click
        _isCollapsed = Not _isCollapsed
        CollapsConsole(_isCollapsed)
    End Sub

    ''' <summary>
    ''' Hides or shows the left panel of SplitContainer1. The toggle button shows "&gt;" when the
    ''' panel is collapsed and "&lt;" when it is expanded.
    ''' </summary>
    Private Sub CollapsConsole(pIsCollapsed As Boolean)
        SplitContainer1.Panel1Collapsed = pIsCollapsed
        ButtonToggle.Text = If(pIsCollapsed, ">", "<")

    End Sub

    ''' <summary>
    ''' The "Choose Action" column is not bound, so its presence marks that the one-time setup has
    ''' already run. Each call then applies the result-column toggle and copies the hidden Action
    ''' value of each row into its combo cell.
    ''' </summary>
    Private Sub RefreshDataGridView()
        If Not DataGridViewControls.Columns.Contains("Choose Action") Then
            Dim comboboxColumn As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn()
            comboboxColumn.HeaderText = "Choose Action"
            comboboxColumn.Name = "Choose Action"
            comboboxColumn.ValueType = GetType(clsControlElement.EnumAction)
            ' The combo lists every EnumAction value. ValueType lets the cell hold the enum value
            ' itself rather than its text.
            comboboxColumn.DataSource = [Enum].GetValues(GetType(clsControlElement.EnumAction))
            DataGridViewControls.Columns.Add(comboboxColumn)
            ' New steps come from the buttons and from recording, not from the grid's empty last
            ' row.
            DataGridViewControls.AllowUserToAddRows = False

            DataGridViewControls.Columns.Item("Action").Visible = False
            DataGridViewControls.Columns.Item("Class_").Visible = False
            DataGridViewControls.Columns.Item("InnerText").Visible = False
            DataGridViewControls.Columns.Item("Name").Visible = False
            DataGridViewControls.Columns.Item("Type").Visible = False
            DataGridViewControls.Columns.Item("Column").Visible = False
            DataGridViewControls.Columns.Item("Comment").Visible = False


        End If
        DataGridViewControls.Columns.Item("Result").Visible = _isShowResult
        ' Rows whose Action is Nothing keep an empty combo cell.
        For Each xRow As DataGridViewRow In DataGridViewControls.Rows
            If Not IsNothing(xRow.Cells("Action").Value()) Then
                xRow.Cells("Choose Action").Value = xRow.Cells("Action").Value()
            End If
        Next

    End Sub
    ''' <summary>
    ''' Copies a combo choice into the hidden Action column as soon as the cell becomes dirty, and
    ''' commits it, so the step's Action changes without waiting for the user to leave the cell.
    ''' </summary>
    Private Sub DataGridViewControls_CurrentCellDirtyStateChanged(sender As Object, e As System.EventArgs) Handles DataGridViewControls.CurrentCellDirtyStateChanged
        If DataGridViewControls.IsCurrentCellDirty Then
            If DataGridViewControls.Columns.IndexOf(DataGridViewControls.Columns.Item("Choose Action")) = DataGridViewControls.CurrentCell.ColumnIndex Then
                DataGridViewControls.Rows(DataGridViewControls.CurrentCell.RowIndex).Cells("Action").Value = DataGridViewControls.CurrentCell.EditedFormattedValue()
                DataGridViewControls.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End If
    End Sub

    ''' <summary>
    ''' While recording, this adds a Go step holding the URL box text. At this point the box still
    ''' shows the page being left, and WebBrowser1_Navigated later overwrites the value with the
    ''' address actually reached.
    ''' </summary>
    Private Sub ButtonBack_Click(sender As Object, e As EventArgs) Handles ButtonBack.Click
        If WebBrowser1.CanGoBack Then
            WebBrowser1.GoBack()

            If Me._isRecordEnabled Then
                Dim x As New clsControlElement()
                x.Tag = "A"
                x.Value = TextBoxUrl.Text
                x.Action = clsControlElement.EnumAction.Go

                _bindingListControlElement.Add(x)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Works like Back, in the forward direction.
    ''' </summary>
    Private Sub ButtonForward_Click(sender As Object, e As EventArgs) Handles ButtonForward.Click
        If WebBrowser1.CanGoForward Then
            WebBrowser1.GoForward()
            If Me._isRecordEnabled Then
                Dim x As New clsControlElement()
                x.Tag = "A"
                x.Value = TextBoxUrl.Text
                x.Action = clsControlElement.EnumAction.Go

                _bindingListControlElement.Add(x)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Navigates to the script's DefaultUrl, which ButtonSave_Click sets from the URL box. While
    ''' recording, that URL is stored as a Go step.
    ''' </summary>
    Private Sub ButtonHome_Click(sender As Object, e As EventArgs) Handles ButtonHome.Click
        If Not [String].IsNullOrEmpty(_webScript.DefaultUrl) Then
            WebBrowser1.Navigate(_webScript.DefaultUrl)
            If _isRecordEnabled Then
                Dim x As New clsControlElement()
                x.Tag = "A"
                x.Value = _webScript.DefaultUrl
                x.Action = clsControlElement.EnumAction.Go
                _bindingListControlElement.Add(x)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Goes through Navigate, which clears _isDocumentCompleted; Back, Forward and Home call the
    ''' browser directly.
    ''' </summary>
    Private Sub ButtonEnter_Click(sender As Object, e As EventArgs) Handles ButtonEnter.Click
        If Not [String].IsNullOrEmpty(TextBoxUrl.Text) Then
            Navigate(TextBoxUrl.Text)

            If _isRecordEnabled Then
                Dim x As New clsControlElement()
                x.Tag = "A"
                x.Value = TextBoxUrl.Text
                x.Action = clsControlElement.EnumAction.Go
                _bindingListControlElement.Add(x)
            End If

        End If

    End Sub

    ''' <summary>
    ''' While recording, the current URL is stored as a Go step, and this handler refreshes the grid
    ''' itself.
    ''' </summary>
    Private Sub ButtonRefresh_Click(sender As Object, e As EventArgs) Handles ButtonRefresh.Click
        WebBrowser1.Refresh()
        If _isRecordEnabled Then
            Dim x As New clsControlElement()
            x.Tag = "A"
            x.Value = WebBrowser1.Url.ToString()
            x.Action = clsControlElement.EnumAction.Go
            _bindingListControlElement.Add(x)
            RefreshDataGridView()

        End If

    End Sub

    Private Sub ButtonStop_Click(sender As Object, e As EventArgs) Handles ButtonStop.Click
        WebBrowser1.Stop()
    End Sub

    ''' <summary>
    ''' Stores the URL box text as the script's start page, used by Load and Home. An empty box
    ''' leaves DefaultUrl unchanged.
    ''' </summary>
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        If Not [String].IsNullOrEmpty(Me.TextBoxUrl.Text) Then
            _webScript.DefaultUrl = TextBoxUrl.Text
        End If
    End Sub

    Private Sub ButtonSettings_Click(sender As Object, e As EventArgs) Handles ButtonSettings.Click
        WebBrowser1.ShowPropertiesDialog()
    End Sub

    ''' <summary>
    ''' Clearing the flag before navigating makes a following WaitForComplete block until
    ''' DocumentCompleted reports the new page.
    ''' </summary>
    Private Sub Navigate(pUrl As String)
        _isDocumentCompleted = False
        WebBrowser1.Navigate(pUrl)

    End Sub

    ''' <summary>
    ''' Enter in the URL box works like the Enter button: it navigates and, while recording, appends
    ''' a Go step.
    ''' </summary>
    Private Sub TextBoxUrl_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxUrl.KeyDown
        If e.KeyCode = Keys.Enter And Not [String].IsNullOrEmpty(Me.TextBoxUrl.Text) Then
            Navigate(TextBoxUrl.Text)
            If Me._isRecordEnabled Then
                Dim x As New clsControlElement()
                x.Tag = "A"
                x.Value = TextBoxUrl.Text
                x.Action = clsControlElement.EnumAction.Go

                _bindingListControlElement.Add(x)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The browser reports progress as Long values. A value outside the bar's range throws, the
    ''' exception is ignored, and the bar keeps its last state.
    ''' </summary>
    Private Sub WebBrowser1_ProgressChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs) Handles WebBrowser1.ProgressChanged
        Try
            Me.ProgressBar1.Maximum = System.Convert.ToInt32(e.MaximumProgress)
            Me.ProgressBar1.Value = System.Convert.ToInt32(e.CurrentProgress)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Replays the steps in order on the UI thread, because ButtonPlayWebScript_Click invokes it
    ''' there. WaitForComplete pumps messages with DoEvents so the browser can load pages between
    ''' steps. xIsDocumentCompleted carries over from one step to the next: steps that can load a
    ''' page set it True so the next step waits, and the others set it False so the next step starts
    ''' at once. The first step goes through the wait, because the flag starts True.
    ''' </summary>
    Private Sub RunWebScript()
        If _isStopAllEnabled Then
            Exit Sub
        End If

        Dim xIsCanceled As Boolean = False
        ButtonWebScriptInfo.Image = My.Resources.info
        Dim xElement As clsControlElement
        Dim xIsDocumentCompleted As Boolean = True
        ' The Source text is the input for the dynamic values resolved by Set_ and Set_Enter.
        _webScript.Source = TextBoxSource.Text

        Try
            For Each xElement In _bindingListControlElement
                If _isStopAllEnabled Or xIsCanceled Then
                    Exit For
                End If
                Dim xIsErrorOccured As Boolean = False
                ' Each wait check sleeps for the time-lapse value, plus 50 ms when the page has an
                ' iframe. With 120 in the box, a page with frames sleeps 170 ms per check. Without
                ' a loaded document the previous value is kept, which starts at 0.
                If Not IsNothing(_document) Then
                    If _document.getElementsByTagName("iframe").length > 0 Then
                        _elapsedTime = Convert.ToInt32(Convert.ToDecimal(TextBoxMiliseconds.Text)) + 50
                    Else
                        _elapsedTime = Convert.ToInt32(Convert.ToDecimal(TextBoxMiliseconds.Text))
                    End If
                End If

                WaitForComplete(_elapsedTime, xIsDocumentCompleted)
                Try
                    Select Case xElement.Action
                        Case clsControlElement.EnumAction.None
                            xIsDocumentCompleted = False
                        Case clsControlElement.EnumAction.Set_
                            Dim xValue As String = Nothing
                            ' A non-blank Source makes the step value a placeholder or pattern
                            ' resolved against it. A blank Source uses the value as typed.
                            If Not [String].IsNullOrWhiteSpace(_webScript.Source) Then
                                xValue = InsertDynamicValue(_webScript.Source, xElement.Value, xElement.Offset, xElement.Length)
                            Else
                                xValue = xElement.Value
                            End If
                            ' Each element step needs exactly one match. Zero or several matches
                            ' set an error result, and the step does nothing to the page.
                            Dim xElementList As List(Of IHTMLElement) = HtmlHelper.FindMatchingElements(_document, xElement)
                            If xElementList.Any Then
                                If xElementList.Count = 1 Then
                                    xElementList.First.setAttribute("value", xValue)
                                ElseIf xElementList.Count > 1 Then
                                    xElement.Result = "Error: Many matching html elements"
                                    xIsErrorOccured = True
                                End If
                            Else
                                xElement.Result = "Error: None matching html elements"
                                xIsErrorOccured = True
                            End If
                            xIsDocumentCompleted = False
                        Case clsControlElement.EnumAction.Set_Enter
                            Dim xValue As String = Nothing
                            If Not [String].IsNullOrWhiteSpace(_webScript.Source) Then
                                xValue = InsertDynamicValue(_webScript.Source, xElement.Value, xElement.Offset, xElement.Length)
                            Else
                                xValue = xElement.Value
                            End If
                            Dim xElementList As List(Of IHTMLElement) = HtmlHelper.FindMatchingElements(_document, xElement)
                            If xElementList.Any Then
                                If xElementList.Count = 1 Then
                                    With xElementList.First
                                        .setAttribute("value", xValue)
                                        .click()
                                        ' SendKeys is sent through Invoke on the form. The Enter
                                        ' goes to whichever element has focus after the click.
                                        Me.Invoke(CType(Sub() System.Windows.Forms.SendKeys.Send("{ENTER}"), Action))
                                    End With
                                ElseIf xElementList.Count > 1 Then
                                    xElement.Result = "Error: Many matching html elements"
                                    xIsErrorOccured = True
                                End If
                            Else
                                xElement.Result = "Error: None matching html elements"
                                xIsErrorOccured = True
                            End If
                            ' True because the click and Enter can submit a form and load a new
                            ' page.
                            xIsDocumentCompleted = True
                        Case clsControlElement.EnumAction.Get_

                            Dim xElementList As List(Of IHTMLElement) = HtmlHelper.FindMatchingElements(_document, xElement)
                            If xElementList.Any Then
                                If xElementList.Count = 1 Then
                                    With xElementList.First
                                        ' Falls back to innerText when the element has no value,
                                        ' so the text of a table cell, for example, is captured.
                                        ' The result overwrites the step's own Value.
                                        Dim xValue As String = HtmlHelper.GetElementValue(xElementList.First)
                                        If [String].IsNullOrEmpty(xValue) Then
                                            xValue = .innerText
                                        End If
                                        If Not [String].IsNullOrEmpty(xValue) Then
                                            xElement.Value = xValue
                                        Else
                                            xElement.Value = ""
                                        End If
                                    End With
                                ElseIf xElementList.Count > 1 Then
                                    xElement.Result = "Error: Many matching html elements"
                                    xIsErrorOccured = True
                                End If
                            Else
                                xElement.Result = "Error: None matching html elements"
                                xIsErrorOccured = True
                            End If
                            xIsDocumentCompleted = False
                        Case clsControlElement.EnumAction.Click

                            Dim xElementList As List(Of IHTMLElement) = HtmlHelper.FindMatchingElements(_document, xElement)

                            If xElementList.Any Then
                                If xElementList.Count = 1 Then
                                    xElementList.First.click()
                                    ' Links get an extra wait at once, with 50 ms more per check
                                    ' than the normal sleep, because clicking a link can start a
                                    ' navigation.
                                    If xElement.Tag = "A" Then
                                        WaitForComplete(_elapsedTime + 50, True)
                                    End If
                                ElseIf xElementList.Count > 1 Then
                                    xElement.Result = "Error: Many matching html elements"
                                    xIsErrorOccured = True
                                End If
                            Else
                                xElement.Result = "Error: None matching html elements"
                                xIsErrorOccured = True
                            End If
                            xIsDocumentCompleted = True
                        Case clsControlElement.EnumAction.Enter
                            Dim xElementList As List(Of IHTMLElement) = HtmlHelper.FindMatchingElements(_document, xElement)
                            If xElementList.Any Then
                                If xElementList.Count = 1 Then
                                    xElementList.First.click()
                                    Me.Invoke(CType(Sub() System.Windows.Forms.SendKeys.Send("{ENTER}"), Action))
                                ElseIf xElementList.Count > 1 Then
                                    xElement.Result = "Error: Many matching html elements"
                                    xIsErrorOccured = True
                                End If
                            Else
                                xElement.Result = "Error: None matching html elements"
                                xIsErrorOccured = True
                            End If
                            xIsDocumentCompleted = True
                        ' Reads text from the matched element. When the match has the fixed
                        ' error-image id and class, the text comes instead from the element with
                        ' id "message Text-txt". Any non-blank text becomes the result and stops
                        ' the run after this step. No match is not treated as an error here, so
                        ' the step ends as OK.
                        Case clsControlElement.EnumAction.Check
                            Dim xResult As String = ""
                            Dim xElementList As List(Of IHTMLElement) = HtmlHelper.FindMatchingElements(_document, xElement)
                            If xElementList.Any Then
                                If xElementList.Count = 1 Then
                                    With xElementList.First
                                        If Not IsNothing(.id) AndAlso .id = "message Text-img" AndAlso .className = "urMsgBarImgError" Then
                                            Dim y As New clsControlElement() With {
                                                .ID = "message Text-txt"
                                            }
                                            Dim xElementList2 As List(Of IHTMLElement) = HtmlHelper.FindMatchingElements(_document, y)
                                            If xElementList2.Any AndAlso xElementList2.Count = 1 Then
                                                xResult = HtmlHelper.GetElementValue(xElementList2.First)
                                            End If
                                        Else
                                            xResult = HtmlHelper.GetElementValue(xElementList.First)
                                        End If
                                        If Not [String].IsNullOrWhiteSpace(xResult) Then
                                            xElement.Result = xResult
                                            xIsCanceled = True
                                        End If
                                    End With
                                ElseIf xElementList.Count > 1 Then
                                    xElement.Result = "Error: Many matching html elements"
                                    xIsErrorOccured = True
                                End If
                            End If

                            xIsDocumentCompleted = False
                        Case clsControlElement.EnumAction.Submit
                            ' Submits every form on the page, not only the one that holds the
                            ' step's element.
                            For Each elem As HTMLFormElement In _document.forms
                                elem.submit()
                            Next
                            xIsDocumentCompleted = True
                        Case clsControlElement.EnumAction.Go
                            If Not [String].IsNullOrEmpty(xElement.Value) Then
                                ' Go with an empty value does not navigate but still makes the
                                ' next step wait.
                                Navigate(xElement.Value)
                            End If
                            xIsDocumentCompleted = True
                        Case clsControlElement.EnumAction.Refresh
                            ' Reloads by navigating to the current URL again. Unlike
                            ' WebBrowser1.Refresh, this clears _isDocumentCompleted.
                            If Not [String].IsNullOrEmpty(Me.WebBrowser1.Url.ToString) Then
                                Navigate(Me.WebBrowser1.Url.ToString)
                            Else
                                xElement.Result = "Error: URL is empty."
                                xIsErrorOccured = True
                            End If
                            xIsDocumentCompleted = True
                        Case clsControlElement.EnumAction.Pause
                            ' Pause is capped at 12 seconds. A value of 30 is rewritten to 12 in
                            ' the step itself and sleeps 12000 ms, while 3 sleeps 3000 ms.
                            ' Thread.Sleep blocks the UI thread, so no browser events are handled
                            ' during a pause.
                            Dim xTimer_Seconds As Integer = 12
                            If IsNumeric(xElement.Value) Then
                                If xElement.Value > xTimer_Seconds Then ' Max. Zeit festlegen
                                    xElement.Value = xTimer_Seconds
                                End If
                                Thread.Sleep(1000 * CInt(xElement.Value))
                            Else
                                xElement.Result = "Not a Number."
                                xIsErrorOccured = True
                            End If
                            xIsDocumentCompleted = False
                        Case clsControlElement.EnumAction.Stop_
                            ' Stop_ ends the run after this step, because the loop checks
                            ' xIsCanceled at the top of the next iteration.
                            xIsCanceled = True
                            xIsDocumentCompleted = False
                        Case Else
                            xIsDocumentCompleted = True
                    End Select

                    ' A successful step gets "OK". A failed one keeps the error text set above and
                    ' switches the info button to the error icon.
                    If Not xIsErrorOccured Then
                        _bindingListControlElement.Item(_bindingListControlElement.IndexOf(xElement)).Result = "OK"
                    Else
                        ButtonWebScriptInfo.Image = My.Resources.info_error
                    End If

                Catch ex As Exception
                    ' An exception in one step is stored as that step's result, and the run goes
                    ' on with the next step. Once a stop has been requested, the error is not
                    ' recorded.
                    If Not _isStopAllEnabled Then
                        _bindingListControlElement.Item(_bindingListControlElement.IndexOf(xElement)).Result = "Error: " & ex.Message
                        ButtonWebScriptInfo.Image = My.Resources.info_error
                    End If

                End Try
            Next

            If Not IsNothing(_bindingListControlElement) Then
                ' The bindings and grid are refreshed through Invoke so the grid shows the new
                ' results.
                Threading.Thread.Sleep(100)
                Me.Invoke(CType(Sub() _bindingListControlElement.ResetBindings(), Action))
                Me.Invoke(CType(Sub() RefreshDataGridView(), Action))
            End If

            ' Clearing the running flag lets Play start another run and lets Record toggle again.
            _isWebScriptRunning = False
            ButtonPlayWebScript.BackColor = Color.Transparent

        Catch ex As Exception
            ' An error outside a single step, such as a time-lapse text that cannot be converted,
            ' ends the whole run and is shown in a message box.
            _isWebScriptRunning = False
            MsgBox(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' With pHasToWait False it returns at once, which is how steps that leave the page alone skip
    ''' the wait. Any exception, such as a timeout text that cannot be converted, ends the wait
    ''' silently.
    ''' </summary>
    Private Sub WaitForComplete(pElapsedTime As Integer, Optional pHasToWait As Boolean = True)
        Try
            If Not pHasToWait Then
                Exit Sub
            End If

            Dim xElapsed As Integer = 0
            ' The loop runs while the page is still loading and fewer than Timeout sleeps have
            ' passed. Every waiting step therefore takes at most Timeout × pElapsedTime
            ' milliseconds. With the defaults 12 and 120 that is 12 × 120 = 1440 ms, and no wait
            ' when the page is already complete. Timeout counts sleeps here, not seconds.
            Do While Not _isDocumentCompleted And xElapsed < Convert.ToInt32(Convert.ToDecimal(TextBoxTimeout.Text))
                Threading.Thread.Sleep(pElapsedTime)
                xElapsed += 1
                ' DoEvents lets the browser raise DocumentCompleted during the wait. Without it,
                ' the flag could not change while this loop holds the UI thread.
                Application.DoEvents()
            Loop

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Pop-up windows are blocked, and the flag makes the next DocumentCompleted return without
    ''' handling it.
    ''' </summary>
    Private Sub WebBrowser1_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow
        e.Cancel = True
        _isNewWindow = True
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        If _isNewWindow Then
            _isNewWindow = False

            Exit Sub
        End If

        ' Only a completed page or frame is handled. In any other ready state the flag is cleared,
        ' so pending waits go on.
        If WebBrowser1.ReadyState = WebBrowserReadyState.Complete Then
            Dim xPath As String = e.Url.AbsolutePath

            ' about:blank loads are skipped and leave the flag unchanged.
            If e.Url.AbsoluteUri = ("about:blank") Then
                Exit Sub
            End If

            ' A matching path means the top-level document has finished: the handlers are wired,
            ' _document is captured and the wait flag is set. Any other path is treated as a frame
            ' finishing, and only the frame handlers are refreshed.
            If xPath = WebBrowser1.Url.AbsolutePath.ToString Then

                ' Removing before adding keeps a single KeyUp handler when the same page completes
                ' more than once.
                RemoveHandler WebBrowser1.Document.Body.KeyUp, AddressOf WebBrowser1_KeyUp
                AddHandler WebBrowser1.Document.Body.KeyUp, AddressOf WebBrowser1_KeyUp
                WebBrowser1.Document.Body.AttachEventHandler("onclick", AddressOf Document_Click)

                _document = WebBrowser1.Document.DomDocument

                WebBrowser1.Document.ExecCommand("Copy", False, Nothing)

                _isDocumentCompleted = True

            Else

                ' Frames whose documents cannot be reached throw and are skipped. Detaching first
                ' avoids stacking handlers on frames already hooked.
                If WebBrowser1.Document.Window.Frames IsNot Nothing Then
                    If WebBrowser1.Document.Window.Frames.Count > 0 Then
                        For i As Integer = 0 To WebBrowser1.Document.Window.Frames.Count - 1
                            Try
                                WebBrowser1.Document.Window.Frames(i).Document.DetachEventHandler("onclick", AddressOf FrameDocument_Click)
                                WebBrowser1.Document.Window.Frames(i).Document.AttachEventHandler("onclick", AddressOf FrameDocument_Click)

                                WebBrowser1.Document.Window.Frames(i).Document.DetachEventHandler("onkeyup", AddressOf WebBrowser1_FrameDocument_KeyUp)
                                WebBrowser1.Document.Window.Frames(i).Document.AttachEventHandler("onkeyup", AddressOf WebBrowser1_FrameDocument_KeyUp)

                            Catch ex As Exception

                            End Try

                        Next
                    End If
                End If

                Exit Sub
            End If
        Else
            _isDocumentCompleted = False

        End If
    End Sub
    ''' <summary>
    ''' Matches a frame window by name against _iframes. A collection that is unset or empty gives
    ''' False.
    ''' </summary>
    Private Function IsFrameExist(pFrameCurrent As HtmlWindow) As Boolean
        If IsNothing(_iframes) OrElse _iframes.Count = 0 Then
            Return False
        End If
        For Each x As HtmlElement In _iframes
            If x.Name.Equals(pFrameCurrent.Name) Then
                Return True
            End If
        Next
        Return False
    End Function
    Private Sub AfterUpdate(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub WebBrowser1_FrameDocument_KeyUp(ByVal sender As Object, ByVal e As System.EventArgs)
        SetControlElementFromIFrame()
    End Sub
    Private Sub Document_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SetControlElement()


    End Sub


    Private Sub FrameDocument_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        SetControlElementFromIFrame()
    End Sub

    ''' <summary>
    ''' When the browser control gains focus, focus goes back to the page's active element, so
    ''' typing continues in the field last used.
    ''' </summary>
    Private Sub WebBrowser1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not IsNothing(WebBrowser1.Document) Then
            If ActiveControl.Name = WebBrowser1.Name Then
                If Not IsNothing(WebBrowser1.Document.ActiveElement) Then
                    WebBrowser1.Document.ActiveElement.Focus()
                End If
            End If
        End If


    End Sub
    ''' <summary>
    ''' Shows the address actually reached. While recording, a last step tagged "A" takes this
    ''' address, so Back, Forward and typed URLs store what the browser reports rather than the old
    ''' box text.
    ''' </summary>
    Private Sub WebBrowser1_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser1.Navigated
        TextBoxUrl.Text = WebBrowser1.Url.ToString()
        If Me._isRecordEnabled Then
            If _bindingListControlElement.Any Then
                If _bindingListControlElement.LastOrDefault.Tag = "A" Then
                    _bindingListControlElement.LastOrDefault.Value = WebBrowser1.Url.ToString()
                    _bindingListControlElement.ResetBindings()
                End If
            End If
            RefreshDataGridView()

        End If


    End Sub


    ''' <summary>
    ''' Pressing Enter while recording turns a last Set_ step into Set_Enter, so replay sends the
    ''' Enter as well.
    ''' </summary>
    Private Sub WebBrowser1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles WebBrowser1.PreviewKeyDown
        If _isRecordEnabled Then
            If e.KeyCode = Keys.Enter Then
                If _bindingListControlElement.Any Then
                    If _bindingListControlElement.LastOrDefault.Action = clsControlElement.EnumAction.Set_ Then
                        _bindingListControlElement.LastOrDefault.Action = clsControlElement.EnumAction.Set_Enter
                    End If
                    _bindingListControlElement.ResetBindings()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Only the top page's body is hooked here. Key code 17 is skipped, so that key alone does not
    ''' touch the recorded steps.
    ''' </summary>
    Private Sub WebBrowser1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs)
        If e.KeyPressedCode <> 17 Then
            If _isRecordEnabled Then
                SetControlElement()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds a step from the page's focused element, ignoring BODY. Focusing the same element
    ''' again only refreshes the last step's Value, so typing "abc" into one field gives one Set_
    ''' step with value "abc", not three steps. A new element adds a step whose Action comes from
    ''' SetAction.
    ''' </summary>
    Private Sub SetControlElement()
        If Not IsNothing(_document) AndAlso Not IsNothing(_document.activeElement) Then
            Dim xIHTMLElement As IHTMLElement = _document.activeElement
            If Not IsNothing(xIHTMLElement) AndAlso xIHTMLElement.tagName <> "BODY" Then
                If xIHTMLElement.Equals(_elementList.LastOrDefault) Then
                    If _isRecordEnabled AndAlso _bindingListControlElement.Count > 0 Then
                        _bindingListControlElement.LastOrDefault.Value = HtmlHelper.GetElementValue(xIHTMLElement)
                        _bindingListControlElement.ResetBindings()
                    End If
                Else
                    ' The list only needs its last entry. It is emptied once it holds more than
                    ' 10, so the 12th element starts a fresh list of one.
                    If _elementList.Any AndAlso _elementList.Count > 10 Then
                        _elementList.Clear()

                    End If
                    _elementList.Add(xIHTMLElement)
                    If _isRecordEnabled Then
                        Dim xControlElement As New clsControlElement()
                        xControlElement.ID = xIHTMLElement.id
                        xControlElement.Name = HtmlHelper.GetElementName(xIHTMLElement)
                        xControlElement.Tag = xIHTMLElement.tagName
                        xControlElement.Type = HtmlHelper.GetElementType(xIHTMLElement)
                        xControlElement.Class_ = HtmlHelper.GetElementClass(xIHTMLElement)
                        xControlElement.InnerText = HtmlHelper.GetElementInnerText(xIHTMLElement)
                        xControlElement.Value = HtmlHelper.GetElementValue(xIHTMLElement)
                        xControlElement.Action = SetAction(xControlElement)
                        _bindingListControlElement.Add(xControlElement)
                    End If
                End If

                ' The grid is refreshed even when recording is off.
                RefreshDataGridView()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Applies the recording rule of SetControlElement to the focused element of each frame in
    ''' turn. InnerText is not captured for frame elements.
    ''' </summary>
    Private Sub SetControlElementFromIFrame()
        If Not IsNothing(_document) AndAlso _document.frames.length > 0 Then
            If _document.frames.length > 0 Then
                Dim xFramesCollections As FramesCollection = _document.frames
                For i As Integer = 0 To xFramesCollections.length - 1
                    Dim xItem As Object = i
                    Dim xHTMLElement As IHTMLElement = Nothing
                    Dim HTMLADDElement As IHTMLElement = Nothing

                    Try
                        ' A frame whose document cannot be read leaves the element Nothing, and
                        ' the frame is skipped below.
                        xHTMLElement = DirectCast(xFramesCollections.item(xItem), IHTMLWindow2).document.activeElement
                    Catch ex As Exception

                    End Try
                    ' A frame that has no focused element other than BODY is skipped, and the
                    ' scan goes on with the next frame.
                    If IsNothing(xHTMLElement) OrElse xHTMLElement.tagName = "BODY" Then
                        Continue For
                    End If
                    ' A focused table cell is replaced by its first child with a non-empty id.
                    ' When no child has one, the cell is dropped and nothing is recorded for this
                    ' frame.
                    If xHTMLElement.tagName = "TD" Then
                        For Each xIHTMLElement As IHTMLElement In xHTMLElement.children
                            If ([String].IsNullOrEmpty(xIHTMLElement.id) = False) Then
                                HTMLADDElement = xIHTMLElement
                                Exit For
                            End If
                        Next
                        xHTMLElement = HTMLADDElement
                    End If

                    If Not xHTMLElement Is Nothing Then
                        If xHTMLElement.Equals(_elementList.LastOrDefault) Then
                            If _isRecordEnabled AndAlso _bindingListControlElement.Count > 0 Then
                                _bindingListControlElement.LastOrDefault.Value = HtmlHelper.GetElementValue(xHTMLElement)
                                _bindingListControlElement.ResetBindings()
                            End If
                        Else

                            If _elementList.Any AndAlso _elementList.Count > 10 Then
                                _elementList.Clear()
                            End If
                            _elementList.Add(xHTMLElement)
                            If _isRecordEnabled Then
                                Dim xControlElement As New clsControlElement()
                                xControlElement.ID = xHTMLElement.id
                                xControlElement.Name = HtmlHelper.GetElementName(xHTMLElement)
                                xControlElement.Tag = xHTMLElement.tagName
                                xControlElement.Type = HtmlHelper.GetElementType(xHTMLElement)
                                xControlElement.Class_ = HtmlHelper.GetElementClass(xHTMLElement)
                                xControlElement.Value = HtmlHelper.GetElementValue(xHTMLElement)
                                xControlElement.Action = SetAction(xControlElement)
                                _bindingListControlElement.Add(xControlElement)
                            End If

                        End If
                    End If

                    ' The grid is refreshed once per frame that is not skipped.
                    RefreshDataGridView()
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks the default replay action from the tag and input type. Text and password inputs become
    ''' Set_, and every other input type becomes Click. TD and SPAN become Set_ when empty and Get_
    ''' when they already hold a value. Links become Go unless their class is exactly "button".
    ''' Unknown tags give None.
    ''' </summary>
    Private Function SetAction(pControlElement As clsControlElement) As clsControlElement.EnumAction
        Select Case pControlElement.Tag
            Case "INPUT"
                Select Case pControlElement.Type
                    Case "text"
                        Return clsControlElement.EnumAction.Set_
                    Case "password"
                        Return clsControlElement.EnumAction.Set_
                    Case "radio"
                        Return clsControlElement.EnumAction.Click
                    Case "checkbox"
                        Return clsControlElement.EnumAction.Click
                    Case "submit"
                        Return clsControlElement.EnumAction.Click
                    Case Else
                        Return clsControlElement.EnumAction.Click
                End Select
            Case "TD"
                If [String].IsNullOrEmpty(pControlElement.Value) Then
                    Return clsControlElement.EnumAction.Set_
                Else
                    Return clsControlElement.EnumAction.Get_
                End If
            Case "SPAN"
                If [String].IsNullOrEmpty(pControlElement.Value) Then
                    Return clsControlElement.EnumAction.Set_
                Else
                    Return clsControlElement.EnumAction.Get_
                End If
            Case "DIV"
                Return clsControlElement.EnumAction.Click
            Case "BODY"
                Return clsControlElement.EnumAction.None
            Case "SELECT"
                Return clsControlElement.EnumAction.Set_
            Case "BUTTON"
                Return clsControlElement.EnumAction.Click
            Case "A"
                If pControlElement.Class_ = "button" Then
                    Return clsControlElement.EnumAction.Click
                Else
                    Return clsControlElement.EnumAction.Go
                End If
            Case Else
                Return clsControlElement.EnumAction.None
        End Select
    End Function
    ''' <summary>
    ''' Sends each frame back to the address in its SRC attribute when its current URL differs.
    ''' </summary>
    Private Sub ResetFrames()
        If WebBrowser1.Document IsNot Nothing Then
            Dim f As HtmlWindow = WebBrowser1.Document.Window
            For Each w As HtmlWindow In f.Frames
                Dim s As String = w.WindowFrameElement.GetAttribute("SRC")
                Dim u As String = w.Url.ToString
                If Not s.Equals(u) Then w.Navigate(New Uri(s))
            Next
        End If

    End Sub
    ''' <summary>
    ''' Resolves placeholders and patterns through GlobalModule.InsertDynamicValue2, passing Nothing
    ''' as its last argument.
    ''' </summary>
    Private Function InsertDynamicValue(pSourceValue As String, pValueToChange As String, Optional pOffset As Integer = 0, Optional pLength As Integer = 0) As String
        Return GlobalModule.InsertDynamicValue2(pSourceValue, pValueToChange, pOffset, pLength, Nothing)
    End Function
    ''' <summary>
    ''' Resolves a step value against pSourceValue. The fixed placeholders return the source or the
    ''' current time or date. "%REGEX%" returns the first match of the pattern after it, and
    ''' "%REGEX:n%" returns match number n, counted from 0. Any exception, such as a missing match,
    ''' returns a row of asterisks.
    ''' </summary>
    Private Function KANN_RAUS_InsertDynamicValue(pSourceValue As String, pValueToChange As String, Optional pOffset As Integer = 0, Optional pLength As Integer = 0) As String

        Try

            If pValueToChange = "%VALUE%" Then
                Return pSourceValue
            End If

            If pValueToChange = "%TIME%" Then
                Return Now.ToString("HH:mm:ss")
            End If

            If pValueToChange = "%DATE%" Then
                Return Now.ToString("dd.MM.yyyy")
            End If

            If pValueToChange = "%SDATE%" Then
                Return Now.ToString("yyyyMMdd")
            End If

            ' Values shorter than 7 characters cannot hold a prefix, and returning them here keeps
            ' Substring(0, 7) below from throwing.
            If pValueToChange.Length < 7 Then
                Return pValueToChange
            End If

            If pValueToChange.Substring(0, 7) = "%REGEX%" Then
                Dim xRegex As String = pValueToChange.Substring(7, pValueToChange.Length - 7)
                ' Offset and length narrow the search only when both are valid and fit in the
                ' source. "%REGEX%\d+" on "ab12cd34" with offset 4 and length 4 searches "cd34"
                ' and gives "34"; with length 0 it searches everything and gives "12".
                If pLength <= 0 Or pOffset < 0 Or pSourceValue.Length < pOffset + pLength Then
                    Return Regex.Match(pSourceValue, xRegex).Value
                Else
                    Dim xRegex2 As New Regex(xRegex)
                    Return xRegex2.Match(pSourceValue, pOffset, pLength).Value
                End If
            End If

            If pValueToChange.Substring(0, 7) = "%REGEX:" Then
                ' For "%REGEX:2%\d+", the text after the prefix is "2%\d+", whose "%" is at 1. The
                ' index is therefore 2, and the pattern starts at 7 + 1 + 1 = 9, giving "\d+". On
                ' "a1b22c333" the matches are "1", "22" and "333", and index 2 returns "333".
                Dim xIndexOfEnd As Integer = pValueToChange.Substring(7, pValueToChange.Length - 7).IndexOf("%")
                Dim xIndex As Integer = CInt(pValueToChange.Substring(7, xIndexOfEnd))

                Dim xRegex As String = pValueToChange.Substring(7 + 1 + xIndexOfEnd, pValueToChange.Length - (7 + 1 + xIndexOfEnd))
                Dim xResult As MatchCollection
                If pLength <= 0 Or pOffset < 0 Or pSourceValue.Length < pOffset + pLength Then
                    xResult = Regex.Matches(pSourceValue, xRegex)
                Else
                    ' The source is cut after offset + length, and matching starts at offset, so
                    ' matches lie inside that window. Offset 2 and length 3 on "a1b22c333" search
                    ' "b22" and find "22".
                    pSourceValue = pSourceValue.Remove(pOffset + pLength)
                    Dim xRegex2 As New Regex(xRegex)
                    xResult = xRegex2.Matches(pSourceValue, pOffset)
                End If
                Return xResult(xIndex).Value
            End If

            Return pValueToChange

        Catch ex As Exception
            Return "********"
        End Try


    End Function



    ''' <summary>
    ''' Walks pWebScript.Commands, skipping steps with a blank value and resolving the dynamic value
    ''' of each Set_ step against pScanValue. The returned list holds a failure report only when an
    ''' exception stops the loop, and is empty otherwise.
    ''' </summary>
    Public Function Execute(pScanValue As String, pWebScript As clsWebScript) As List(Of ExecuteReport)
        Dim xResultList As New List(Of ExecuteReport)

        Try
            For Each xControlElement As clsControlElement In pWebScript.Commands
                If [String].IsNullOrWhiteSpace(xControlElement.Value) Then
                    Continue For
                End If

                If xControlElement.Action = clsControlElement.EnumAction.Set_ Then
                    Dim xInsert As String = InsertDynamicValue(pScanValue, xControlElement.Value, xControlElement.Offset, xControlElement.Length)
                End If

            Next
        Catch ex As Exception
            xResultList.Add(ExecuteReport.WebScriptFailureReport("WebScript Error: " & ex.Message, ex))
        End Try

        Return xResultList
    End Function

#Region "Button Control Events"


    ''' <summary>
    ''' Play is ignored while recording or while a run is already active. Results are cleared first
    ''' so that only this run's results remain. The run is started from a background thread and
    ''' marshalled to the UI thread, where the browser keeps pumping events while steps wait.
    ''' </summary>
    Private Sub ButtonPlayWebScript_Click(sender As Object, e As EventArgs) Handles ButtonPlayWebScript.Click
        ' The stop flag is cleared before the checks, so an earlier Stop does not end the new run
        ' at its first step.
        _isStopAllEnabled = False
        If Not _isRecordEnabled AndAlso Not _isWebScriptRunning Then
            _isWebScriptRunning = True
            For Each xElement In _bindingListControlElement
                xElement.Result = ""
            Next

            ButtonPlayWebScript.BackColor = Color.LightGreen

            Dim t = New Thread(Sub() Me.Invoke(CType(Sub() RunWebScript(), Action)))
            t.IsBackground = True
            t.Start()
        End If
    End Sub

    ''' <summary>
    ''' Record is refused during a replay. Clearing _elementList makes the first element touched
    ''' after the toggle add a new step, even if it was the last one seen.
    ''' </summary>
    Private Sub ButtonRecordWebScript_Click(sender As Object, e As EventArgs) Handles ButtonRecordWebScript.Click
        If Not _isWebScriptRunning Then
            _elementList.Clear()
            _isRecordEnabled = Not _isRecordEnabled
            ButtonWebScriptInfo.Image = My.Resources.info

            If _isRecordEnabled Then
                ButtonRecordWebScript.BackColor = Color.LightCoral
            Else
                ButtonRecordWebScript.BackColor = Color.Transparent
            End If

        End If

    End Sub
    ''' <summary>
    ''' Ends recording at once and makes RunWebScript leave before its next step. FormClosing also
    ''' calls it.
    ''' </summary>
    Private Sub ButtonStopWebScript_Click(sender As Object, e As EventArgs) Handles ButtonStopWebScript.Click
        _isRecordEnabled = False
        _isStopAllEnabled = True
        ButtonRecordWebScript.BackColor = Color.Transparent
    End Sub

    Private Sub ButtonWebScriptInfo_Click(sender As Object, e As EventArgs) Handles ButtonWebScriptInfo.Click
        _isShowResult = Not _isShowResult
        RefreshDataGridView()
    End Sub

    ''' <summary>
    ''' The empty None step goes right below the selected row or cell, so after row 2 it becomes row
    ''' 3. With nothing selected it is appended, and the grid is not refreshed.
    ''' </summary>
    Private Sub ButtonPlusControl_Click(sender As Object, e As EventArgs) Handles ButtonPlusControl.Click
        Dim xControlElement As New clsControlElement()
        xControlElement.ID = ""
        xControlElement.Value = ""
        xControlElement.Action = clsControlElement.EnumAction.None
        Dim xRowIndex As Integer = -1
        If DataGridViewControls.SelectedRows.Count > 0 Then
            xRowIndex = DataGridViewControls.SelectedRows(0).Index
        ElseIf DataGridViewControls.SelectedCells.Count > 0 Then
            xRowIndex = DataGridViewControls.SelectedCells.Item(0).RowIndex
        Else
            _bindingListControlElement.Add(xControlElement)
            Exit Sub
        End If
        _bindingListControlElement.Insert(xRowIndex + 1, xControlElement)
        RefreshDataGridView()

    End Sub
    Private Sub ButtonClonControl_Click(sender As Object, e As EventArgs) Handles ButtonClonControl.Click
        Dim xRowIndex As Integer = -1
        If DataGridViewControls.SelectedRows.Count > 0 Then
            xRowIndex = DataGridViewControls.SelectedRows(0).Index

        ElseIf DataGridViewControls.SelectedCells.Count > 0 Then
            xRowIndex = DataGridViewControls.SelectedCells.Item(0).RowIndex
        Else
            MessageBox.Show("No Row selected.")
            Exit Sub
        End If

        ClonRow(xRowIndex)

    End Sub
    ''' <summary>
    ''' Copies ID, Name, Tag, Type, Class_ and Value from the grid row and inserts the copy right
    ''' below it; Offset, Length and Result are not copied. A pAction other than None replaces the
    ''' copied action, and an empty Action cell falls back to 0.
    ''' </summary>
    Private Sub ClonRow(rowIndex As Integer, Optional pAction As clsControlElement.EnumAction = clsControlElement.EnumAction.None)
        Dim x As New clsControlElement()
        With x
            .ID = If(Not [String].IsNullOrEmpty(DataGridViewControls.Rows(rowIndex).Cells("ID").Value), DataGridViewControls.Rows(rowIndex).Cells("ID").Value.ToString, "")
            .Name = If(Not [String].IsNullOrEmpty(DataGridViewControls.Rows(rowIndex).Cells("Name").Value), DataGridViewControls.Rows(rowIndex).Cells("Name").Value.ToString, "")
            .Tag = If(Not [String].IsNullOrEmpty(DataGridViewControls.Rows(rowIndex).Cells("Tag").Value), DataGridViewControls.Rows(rowIndex).Cells("Tag").Value.ToString, "")
            .Type = If(Not [String].IsNullOrEmpty(DataGridViewControls.Rows(rowIndex).Cells("Type").Value), DataGridViewControls.Rows(rowIndex).Cells("Type").Value.ToString, "")
            .Class_ = If(Not [String].IsNullOrEmpty(DataGridViewControls.Rows(rowIndex).Cells("Class_").Value), DataGridViewControls.Rows(rowIndex).Cells("Class_").Value.ToString, "")
            .Value = If(Not [String].IsNullOrEmpty(DataGridViewControls.Rows(rowIndex).Cells("Value").Value), DataGridViewControls.Rows(rowIndex).Cells("Value").Value.ToString, "")

            If pAction = clsControlElement.EnumAction.None Then
                .Action = If(Not [String].IsNullOrEmpty(DataGridViewControls.Rows(rowIndex).Cells("Action").Value), DataGridViewControls.Rows(rowIndex).Cells("Action").Value, 0)
            Else
                .Action = pAction
            End If
        End With
        _bindingListControlElement.Insert(rowIndex + 1, x)
        RefreshDataGridView()
    End Sub

    Private Sub ButtonMinusControl_Click(sender As Object, e As EventArgs) Handles ButtonMinusControl.Click
        Dim xRowIndex As Integer = -1
        If DataGridViewControls.SelectedRows.Count > 0 Then
            xRowIndex = DataGridViewControls.SelectedRows(0).Index
        ElseIf DataGridViewControls.SelectedCells.Count > 0 Then
            xRowIndex = DataGridViewControls.SelectedCells.Item(0).RowIndex
        Else
            MessageBox.Show("No Row selected.")
            Exit Sub
        End If
        ' The removed step is queued, so saving deletes its stored record too.
        _controlElementToDeleteList.Add(_bindingListControlElement.Item(xRowIndex))
        _bindingListControlElement.RemoveAt(xRowIndex)
        RefreshDataGridView()

    End Sub
    Private Sub ButtonCleanAll_Click(sender As Object, e As EventArgs) Handles ButtonCleanAll.Click
        ButtonWebScriptInfo.Image = My.Resources.info
        _elementList.Clear()
        ' Every step is queued for deletion before the list is emptied, so saving removes them all
        ' from storage.
        For Each xControlElement As clsControlElement In _bindingListControlElement
            _controlElementToDeleteList.Add(xControlElement)
        Next
        _bindingListControlElement.Clear()

        RefreshDataGridView()
    End Sub

    ''' <summary>
    ''' Copies the form fields into _webScript, replaces its step list with a snapshot of the grid's
    ''' steps, and saves the script and each step before deleting the queued steps. Setting
    ''' _canceled to False is what lets ShowDialog return the script.
    ''' </summary>
    Private Sub ButtonSaveWebScript_Click(sender As Object, e As EventArgs) Handles ButtonSaveWebScript.Click

        If Not IsNothing(_webScript) Then
            _webScript.WebScriptName = TextBoxWebScriptName.Text
            _webScript.Comment = TextBoxComment.Text
            _webScript.TimeLapse = Convert.ToInt32(Convert.ToDecimal(TextBoxMiliseconds.Text))
            _webScript.Timeout = Convert.ToInt32(Convert.ToDecimal(TextBoxTimeout.Text))
            _webScript.Source = TextBoxSource.Text

            _webScript.ControlElements = _bindingListControlElement.ToList()
            XmlObject(Of clsWebScript).Save(_webScript)

            For Each xControlElement In _bindingListControlElement.ToList()
                XmlObject(Of clsControlElement).Save(xControlElement)
            Next

            For Each xControlElement In _controlElementToDeleteList
                XmlObject(Of clsControlElement).Delete(xControlElement)
            Next

            _canceled = False
        End If

    End Sub


#End Region

    ''' <summary>
    ''' Non-numeric text is reset to 120, the default sleep in milliseconds per wait check.
    ''' </summary>
    Private Sub TextBoxMiliseconds_TextChanged(sender As Object, e As EventArgs) Handles TextBoxMiliseconds.TextChanged
        If Not IsNumeric(TextBoxMiliseconds.Text) Then
            TextBoxMiliseconds.Text = 120
        End If

    End Sub

    ''' <summary>
    ''' Non-numeric text is reset to 12, the default number of wait checks.
    ''' </summary>
    Private Sub TextBoxTimeout_TextChanged(sender As Object, e As EventArgs) Handles TextBoxTimeout.TextChanged
        If Not IsNumeric(TextBoxTimeout.Text) Then
            TextBoxTimeout.Text = 12

        End If
    End Sub

    ''' <summary>
    ''' Password values show as one asterisk per character, so "abc12" shows as "*****". The real
    ''' value is kept in the row's Tag for editing.
    ''' </summary>
    Private Sub DataGridViewControls_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridViewControls.CellFormatting
        If (DataGridViewControls.Columns(e.ColumnIndex).Name = "Value") AndAlso (Not e.Value = Nothing) Then
            For Each xRow As DataGridViewRow In DataGridViewControls.Rows
                If xRow.Cells("Type").Value = "password" Then
                    If e.RowIndex = xRow.Index Then
                        DataGridViewControls.Rows(e.RowIndex).Tag = e.Value
                        e.Value = New String("*", e.Value.ToString.Length)
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' When a Value cell in a row with a stored Tag enters edit mode, the editor gets the real
    ''' value instead of the asterisks.
    ''' </summary>
    Private Sub DataGridViewControls_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DataGridViewControls.EditingControlShowing
        If (Not (DataGridViewControls.CurrentRow.Tag = Nothing) And (DataGridViewControls.Columns.Item("Value").Index = DataGridViewControls.CurrentCell.ColumnIndex)) Then
            If Not e Is Nothing Then
                e.Control.Text = DataGridViewControls.CurrentRow.Tag.ToString()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Accepts only cells bound to Value. It opens frmSelectConversion with the row's Offset and
    ''' Length. Unless the dialog's contype is "-", it writes contype followed by regextxt into the
    ''' cell and copies the dialog's offset and length into the row.
    ''' </summary>
    Private Sub ButtonRegex_Click(sender As Object, e As EventArgs) Handles ButtonRegex.Click
        Dim xRow As DataGridViewRow = Me.DataGridViewControls.CurrentRow
        If Not IsNothing(xRow) Then
            Dim xCell As DataGridViewCell = Me.DataGridViewControls.CurrentCell
            If Not IsNothing(xCell) Then
                If Not xCell.OwningColumn.DataPropertyName.Equals("Value") Then
                    MsgBox("The selected cell is invalid.")
                    Exit Sub
                End If
                Dim f As frmSelectConversion = New ScanTX.frmSelectConversion
                f.ShowDialog(xRow.Cells("Offset").Value, xRow.Cells("Length").Value)

                If f.contype <> "-" Then
                    Dim xFormula As String = (f.contype & f.regextxt)
                    Dim xOffset As Integer = f.regexOffset
                    Dim xLength As Integer = f.regexLength

                    If xFormula <> "" Then xCell.Value = xFormula

                    If Not IsNothing(xOffset) Then xRow.Cells("Offset").Value = xOffset
                    If Not IsNothing(xLength) Then xRow.Cells("Length").Value = xLength

                End If
            Else
                MsgBox("Please select the cell you want to change.")
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' Offset and Length must parse as whole numbers from 0 to 9999. "-1" fails the sign check, and
    ''' "12345" fails the four-digit limit. A failing entry keeps the cell in edit mode.
    ''' </summary>
    Private Sub DataGridViewControls_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DataGridViewControls.CellValidating
        If Not e Is Nothing AndAlso (DataGridViewControls.Columns(e.ColumnIndex).Name = "Offset" Or DataGridViewControls.Columns(e.ColumnIndex).Name = "Length") Then

            Dim i As Integer
            If Not Integer.TryParse(e.FormattedValue.ToString(), i) Then
                MsgBox("Only Digits Please.")
                e.Cancel = True
                Exit Sub
            End If

            If i < 0 Then
                MsgBox("The Value must be a non-negative Number")
                e.Cancel = True
                Exit Sub
            End If
            If i.ToString.Length > 4 Then
                MsgBox("Not more than 4 Digits Please.")
                e.Cancel = True
            End If

        End If
    End Sub
End Class
