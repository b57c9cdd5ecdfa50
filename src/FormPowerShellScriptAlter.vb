''' <summary>
''' Edits one script record in a form. ShowX fills the controls from an existing clsScript, or
''' builds a new one with a free default name and a parameter template, then shows the form modally
''' or modelessly and, once it returns, copies the controls back into the record. Saving goes
''' through SaveScrpit: for PowerShell-type records it writes the editor text to a .ps1 file, then
''' stores the record with XmlObject(Of clsScript).Save, raises ItemChanged and clears _canceled so
''' that ShowX returns the record instead of Nothing. File choices run on separate STA threads while
''' the UI thread polls the shared finished flag. The chosen paths pass through
''' _pathToPowerShellScript and _pathToOutputFile before RefreshItems puts them into the text boxes,
''' and RefreshLabelTexts switches between the file-based layout and the memory-parameter layout
''' according to the selected script type.
''' </summary>
Public Class FormPowerShellScriptAlter
    Private _powerShellScriptName As String = String.Empty
    Private _pathToPowerShellScript As String = String.Empty
    Private _pathToOutputFile As String = String.Empty
    ''' <summary>
    ''' Snapshot of the editor lines taken by SaveScrpit; the save-as worker thread writes from this
    ''' list, not from the control.
    ''' </summary>
    Private _richTextBoxStringList As List(Of String) = Nothing
    Private _parameterList As List(Of clsParameter) = Nothing
    ''' <summary>
    ''' Memory-type parameters read from storage by loadMemmoryParameters; RefreshLabelTexts offers
    ''' them in the memory-parameter combo.
    ''' </summary>
    Private _memoryParameterList As New List(Of clsParameter)
    ''' <summary>
    ''' Handshake between the UI thread and the dialog worker threads: a worker sets it True when
    ''' its dialog closes, and the waiting code resets it to False afterwards.
    ''' </summary>
    Private finished As Boolean = False
    ''' <summary>
    ''' Starts True and only SaveScrpit sets it False, so closing the form in any way other than a
    ''' save makes ShowX return Nothing.
    ''' </summary>
    Private _canceled As Boolean = True
    Private _powerShellScript As clsScript = Nothing
    Private _isNew As Boolean = False
    Private _show As Boolean = False
    Private _selectedMemoryParameter As clsParameter

    ''' <summary>
    ''' Raised after each save to the XML store, including the save done before a test run.
    ''' </summary>
    Protected Friend Event ItemChanged(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Opens in Modal Mode
    ''' </summary>
    ''' <param name="pPowerShellScript"></param>
    ''' <param name="pNewPowerShellScript"></param>
    ''' <param name="pParameterList"></param>
    ''' <returns></returns>
    Public Overloads Function ShowDialog(ByVal pPowerShellScript As clsScript,
                                         Optional ByVal pNewPowerShellScript As Boolean = False,
                                         Optional ByVal pParameterList As List(Of clsParameter) = Nothing) As clsScript
        Return ShowX(pPowerShellScript, pNewPowerShellScript, pParameterList, True)
    End Function

    ''' <summary>
    ''' Opens in Modal or Modaless Mode
    ''' </summary>
    ''' <param name="pPowerShellScript"></param>
    ''' <param name="pNewPowerShellScript"></param>
    ''' <param name="pParameterList"></param>
    ''' <returns></returns>
    Public Overloads Function ShowX(ByVal pPowerShellScript As clsScript,
                                   Optional ByVal pNewPowerShellScript As Boolean = False,
                                   Optional ByVal pParameterList As List(Of clsParameter) = Nothing,
                                   Optional ByVal Dialog As Boolean = True) As clsScript
        ' Save writes to the existing script path, so it is hidden for new records, which have no
        ' path yet and go through Save As.
        _isNew = pNewPowerShellScript
        _parameterList = pParameterList
        ButtonSave.Visible = Not _isNew

        'Fill in Combobox with Script Types
        ComboBoxScriptType.Items.Clear()
        ' The combo holds the enum values themselves, so SelectedItem can be matched against and
        ' cast back to clsScript.ScriptTypes.
        For Each enumvalue In [Enum].GetValues(GetType(clsScript.ScriptTypes))
            ComboBoxScriptType.Items.Add(enumvalue)
        Next

        ' Entries are appended to the list created with the form; it is not cleared here, so each
        ' ShowX call on the same instance adds the stored entries again.
        loadMemmoryParameters()

        If Not pNewPowerShellScript Then
            If Not IsNothing(pPowerShellScript) Then
                _powerShellScript = pPowerShellScript
                ComboBoxScriptType.SelectedItem = _powerShellScript.ScriptType
                RichTextBoxPowerShellScriptName.Text = _powerShellScript.PowerShellScriptName
                RichTextBoxComment.Text = _powerShellScript.Comment
                RichTextBoxPathToPowerShellScript.Text = _powerShellScript.PathToPowerShellScript
                RichTextBoxPathToOutputFile.Text = _powerShellScript.PathToOutputFile
                ' Each file line is appended to whatever the editor already holds, followed by a
                ' newline; a read failure is reported and leaves the other fields as filled.
                If Not String.IsNullOrEmpty(RichTextBoxPathToPowerShellScript.Text) Then
                    Try
                        For Each Line In System.IO.File.ReadAllLines(RichTextBoxPathToPowerShellScript.Text)
                            RichTextBoxPowerShellScript.Text &= Line.ToString()
                            RichTextBoxPowerShellScript.Text &= Environment.NewLine
                        Next
                    Catch ex As Exception
                        clsTopMostMessageBox.Show("Could not read data. Original error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
        Else
            _powerShellScript = New clsScript
            Dim powerShellScripts As List(Of clsScript) = XmlObject(Of clsScript).LoadAll()
            Dim powerShellScriptName As String = "Script"
            ' number is a String, and number += 1 relies on VB's implicit conversion, turning "1"
            ' into "2".
            Dim number As String = 1
            ' Setting i to -1 restarts the scan at index 0 after each hit. With Script1 and
            ' Script2 stored, "Script1" matches, giving 2 and a rescan; "Script2" matches, giving
            ' 3; a full pass without a match leaves "Script3".
            For i As Integer = 0 To powerShellScripts.Count - 1
                If powerShellScriptName & number.ToString = powerShellScripts.Item(i).PowerShellScriptName Then
                    number += 1
                    i = -1
                End If
            Next
            RichTextBoxPowerShellScriptName.Text = powerShellScriptName & number.ToString
            ' The stamp puts the time first (hours:minutes:seconds), then day.month.year.
            RichTextBoxComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy")

            ' The param() template is generated only when a parameter list was passed; otherwise
            ' the editor starts empty.
            RefreshRichTextBoxPowerShellScript()

        End If
        RefreshLabelTexts()
        ComboBoxScriptType.Invalidate()
        ComboBoxMemoryParameter.Invalidate()
        ' In modal mode the call blocks until the form closes. Show returns at once, so a modeless
        ' call reads _canceled before the user can save and, on a fresh form, returns Nothing.
        If Dialog Then
            MyBase.ShowDialog()
        Else
            MyBase.Show()
        End If


        ' Values are copied back a second time here because the user may have edited the boxes
        ' after the last save.
        If Not IsNothing(_powerShellScript) And Not _canceled Then
            _powerShellScript.PowerShellScriptName = RichTextBoxPowerShellScriptName.Text
            _powerShellScript.Comment = RichTextBoxComment.Text
            _powerShellScript.PathToPowerShellScript = RichTextBoxPathToPowerShellScript.Text
            _powerShellScript.PathToOutputFile = RichTextBoxPathToOutputFile.Text
            ' If no type is selected, the cast of Nothing yields the enum's zero value.
            _powerShellScript.ScriptType = CType(ComboBoxScriptType.SelectedItem, clsScript.ScriptTypes)
            Return _powerShellScript
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Keeps only parameters of type Memory; on a load error the message is shown and the list
    ''' keeps whatever was added before the failure.
    ''' </summary>
    Private Sub loadMemmoryParameters()
        'start of parameters
        Dim parameterList As List(Of clsParameter) = Nothing
        Try
            parameterList = XmlObject(Of clsParameter).LoadAll
            If Not IsNothing(parameterList) Then
                For Each parameter In parameterList
                    If parameter.ParameterType = clsParameter.ParameterTypes.Memory Then
                        _memoryParameterList.Add(parameter)
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    'Legacy Modaless Function
    Public Function Show(ByVal pPowerShellScript As clsScript,
                                   Optional ByVal pNewPowerShellScript As Boolean = False,
                                   Optional ByVal pParameterList As List(Of clsParameter) = Nothing) As clsScript
        ' Modeless variant of ShowX; it returns before the user has done anything.
        Return ShowX(pPowerShellScript, pNewPowerShellScript, pParameterList, False)
    End Function

    ''' <summary>
    ''' Same fill-in as ShowX without loading memory parameters, but it preselects the PowerShell
    ''' type for new records and always opens modelessly, returning immediately.
    ''' </summary>
    Public Function KannRAUS_Show(ByVal pPowerShellScript As clsScript,
                                  Optional ByVal pNewPowerShellScript As Boolean = False,
                                  Optional ByVal pParameterList As List(Of clsParameter) = Nothing) As clsScript
        _show = True
        _parameterList = pParameterList
        ' _isNew is not assigned here, so the Save button follows the value left by an earlier
        ' ShowX call, which is False on a fresh form.
        ButtonSave.Visible = Not _isNew

        'Fill in Combobox with Script Types
        ComboBoxScriptType.Items.Clear()
        For Each enumvalue In [Enum].GetValues(GetType(clsScript.ScriptTypes))
            ComboBoxScriptType.Items.Add(enumvalue)
        Next

        If Not pNewPowerShellScript Then
            If Not IsNothing(pPowerShellScript) Then
                _powerShellScript = pPowerShellScript
                ComboBoxScriptType.SelectedItem = _powerShellScript.ScriptType
                RichTextBoxPowerShellScriptName.Text = _powerShellScript.PowerShellScriptName
                RichTextBoxComment.Text = _powerShellScript.Comment
                RichTextBoxPathToPowerShellScript.Text = _powerShellScript.PathToPowerShellScript
                RichTextBoxPathToOutputFile.Text = _powerShellScript.PathToOutputFile

                If Not String.IsNullOrEmpty(RichTextBoxPathToPowerShellScript.Text) Then
                    Try
                        For Each Line In System.IO.File.ReadAllLines(RichTextBoxPathToPowerShellScript.Text)
                            RichTextBoxPowerShellScript.Text &= Line.ToString()
                            RichTextBoxPowerShellScript.Text &= Environment.NewLine
                        Next
                    Catch ex As Exception
                        clsTopMostMessageBox.Show("Could not read data. Original error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
        Else
            _powerShellScript = New clsScript
            Dim powerShellScripts As List(Of clsScript) = XmlObject(Of clsScript).LoadAll()
            Dim powerShellScriptName As String = "Script"
            Dim number As String = 1
            For i As Integer = 0 To powerShellScripts.Count - 1
                If powerShellScriptName & number.ToString = powerShellScripts.Item(i).PowerShellScriptName Then
                    number += 1
                    i = -1
                End If
            Next
            ' Preselecting the type makes RefreshLabelTexts show the file-based layout for the new
            ' record.
            ComboBoxScriptType.SelectedItem = clsScript.ScriptTypes.PowerShell
            RichTextBoxPowerShellScriptName.Text = powerShellScriptName & number.ToString
            RichTextBoxComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy")
            RefreshRichTextBoxPowerShellScript()
        End If
        RefreshLabelTexts()
        ComboBoxScriptType.Invalidate()
        MyBase.Show()

        If Not IsNothing(_powerShellScript) And Not _canceled Then
            _powerShellScript.PowerShellScriptName = RichTextBoxPowerShellScriptName.Text
            _powerShellScript.Comment = RichTextBoxComment.Text
            _powerShellScript.PathToPowerShellScript = RichTextBoxPathToPowerShellScript.Text
            _powerShellScript.PathToOutputFile = RichTextBoxPathToOutputFile.Text
            _powerShellScript.ScriptType = CType(ComboBoxScriptType.SelectedItem, clsScript.ScriptTypes)
            Return _powerShellScript
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Load runs on the first Show or ShowDialog, after ShowX has filled the boxes, so the path
    ''' fields start from the loaded record's paths.
    ''' </summary>
    Private Sub FormPowerShellScriptAlter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _pathToPowerShellScript = RichTextBoxPathToPowerShellScript.Text
        _pathToOutputFile = RichTextBoxPathToOutputFile.Text
    End Sub

    ''' <summary>
    ''' Pushes the path fields into the boxes after a file dialog; a cancelled dialog has set its
    ''' field to empty, which clears the matching box.
    ''' </summary>
    Private Sub RefreshItems()
        RichTextBoxPathToPowerShellScript.Text = _pathToPowerShellScript
        RichTextBoxPathToOutputFile.Text = _pathToOutputFile
    End Sub
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        ' Leaving _canceled True makes ShowX return Nothing unless an earlier save already set it
        ' False.
        _canceled = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' A test run needs a script file, so the script is saved first (mode SAVE keeps the form open)
    ''' and then run from the path in the box.
    ''' </summary>
    Private Sub ButtonTest_Click(sender As Object, e As EventArgs) Handles ButtonTest.Click
        If (Not String.IsNullOrEmpty(RichTextBoxPathToPowerShellScript.Text)) Then
            Dim answer = MsgBox("Save script before running test. OK?", vbYesNo)
            If answer = MsgBoxResult.Yes Then
                SaveScrpit("SAVE")
                Dim powerShellScript As New clsScript
                Dim paramiter As Hashtable = New Hashtable()
                ' Only the output path is passed to the script; the other template parameters stay
                ' at their empty defaults.
                paramiter.Add("PathToOutputFile", RichTextBoxPathToOutputFile.Text)
                MsgBox("Paramters are not set in the example run!")
                powerShellScript.ExecuteScript(RichTextBoxPathToPowerShellScript.Text, paramiter, Nothing)
            End If
        Else
            MsgBox("No PowerShell Script specified.", MsgBoxStyle.Exclamation, "Exclamation")
            Return
        End If
    End Sub
    Private Sub ButtonPathToPowerShellScript_Click(sender As Object, e As EventArgs) Handles ButtonPathToPowerShellScript.Click
        ' OpenFileDialog needs a single-threaded apartment, hence the dedicated STA thread.
        Dim workerThread As Threading.Thread = New Threading.Thread(AddressOf GetFileNameThrouFileDialog)
        workerThread.SetApartmentState(Threading.ApartmentState.STA)
        workerThread.Start()

        ' The form is disabled and the UI thread sleeps in 100 ms steps until the worker sets
        ' finished; the flag is then reset for the next dialog.
        Me.Enabled = False
        While Not finished
            System.Threading.Thread.Sleep(100)
        End While
        finished = False
        Me.Enabled = True
        RefreshItems()
        If Not String.IsNullOrEmpty(RichTextBoxPathToPowerShellScript.Text) Then
            Try
                ' The chosen file's contents replace whatever the script box held.
                RichTextBoxPowerShellScript.Text = String.Empty
                For Each Line In System.IO.File.ReadAllLines(RichTextBoxPathToPowerShellScript.Text)
                    RichTextBoxPowerShellScript.Text &= Line.ToString() & Environment.NewLine
                Next
            Catch ex As Exception
                clsTopMostMessageBox.Show("Could not read data. Original error: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        ' Brings the form back to the front after the dialog shown from the other thread.
        Me.Activate()
    End Sub

    Private Sub ButtonPathToOutputFile_Click(sender As Object, e As EventArgs) Handles ButtonPathToOutputFile.Click
        ' Same thread-and-wait sequence as for the script path, but it only updates the output
        ' path; no file is read.
        Dim workerThread As Threading.Thread = New Threading.Thread(AddressOf GetExcelFilePathAndNameThrouFileDialog)
        workerThread.SetApartmentState(Threading.ApartmentState.STA)
        workerThread.Start()

        Me.Enabled = False
        While Not finished
            System.Threading.Thread.Sleep(100)
        End While
        finished = False
        Me.Enabled = True
        RefreshItems()
        Me.Activate()
    End Sub

    Private Sub ButtonSaveAs_Click(sender As Object, e As EventArgs) Handles ButtonSaveAs.Click
        SaveScrpit()
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        SaveScrpit("SAVECLOSE")
    End Sub

    ''' <summary>
    ''' Modes: SAVE stores and keeps the form open (test run), SAVECLOSE writes to the current path
    ''' and closes (Save button), and the default SAVEASCLOSE asks for a file name first and closes
    ''' (Save As button).
    ''' </summary>
    Private Sub SaveScrpit(Optional Mode As String = "SAVEASCLOSE")
        _powerShellScriptName = RichTextBoxPowerShellScriptName.Text
        ' Captured on the UI thread so the save-as worker thread never touches the control.
        _richTextBoxStringList = RichTextBoxPowerShellScript.Lines.ToList

        ' The branch uses the type stored on the record, not the combo selection; the combo value
        ' is copied into the record further down.
        If _powerShellScript.ScriptType = clsScript.ScriptTypes.PowerShell Then
            ' New records skip this check because they get their path from the Save As dialog.
            If Not _isNew AndAlso (String.IsNullOrEmpty(RichTextBoxPathToPowerShellScript.Text) Or String.IsNullOrWhiteSpace(RichTextBoxPathToPowerShellScript.Text)) Then
                MsgBox("Path to PowerShell Script is empty.", MsgBoxStyle.Exclamation, "Warning")
                Return
            End If

            If Mode = "SAVEASCLOSE" Then
                Dim workerThread As Threading.Thread = New Threading.Thread(AddressOf GetSaveFileDialog)
                workerThread.SetApartmentState(Threading.ApartmentState.STA)
                workerThread.Start()
                ' The UI thread blocks here until GetSaveFileDialog finishes; finished is reset
                ' below for both branches.
                While Not finished
                    System.Threading.Thread.Sleep(100)
                End While
            Else
                ' FileMode.Create overwrites an existing file, so the file holds exactly the
                ' current editor lines.
                If _pathToPowerShellScript <> "" Then
                    Dim fs As IO.FileStream = New IO.FileStream(_pathToPowerShellScript, IO.FileMode.Create)
                    Dim sw As IO.StreamWriter = New IO.StreamWriter(fs)
                    For Each s As String In _richTextBoxStringList
                        sw.WriteLine(s)
                    Next
                    sw.Close()
                End If
            End If

            ' After a save-as the box shows the new file; an empty field leaves the box unchanged.
            If _pathToPowerShellScript <> "" Then
                RichTextBoxPathToPowerShellScript.Text = _pathToPowerShellScript
            End If
        End If

        finished = False
        _powerShellScript.PowerShellScriptName = RichTextBoxPowerShellScriptName.Text
        _powerShellScript.Comment = RichTextBoxComment.Text
        _powerShellScript.PathToPowerShellScript = RichTextBoxPathToPowerShellScript.Text
        _powerShellScript.PathToOutputFile = RichTextBoxPathToOutputFile.Text
        _powerShellScript.ScriptType = CType(ComboBoxScriptType.SelectedItem, clsScript.ScriptTypes)
        ' For Parameter-type records the chosen memory parameter is attached and its value taken
        ' from the text box before the record is stored.
        If Not IsNothing(ComboBoxMemoryParameter.SelectedItem) Then
            _powerShellScript.MParameter = ComboBoxMemoryParameter.SelectedItem
            _powerShellScript.MParameter.ParameterValue = TextBoxValueMemory.Text
        End If
        XmlObject(Of clsScript).Save(_powerShellScript)
        RaiseEvent ItemChanged(Me, EventArgs.Empty)
        _canceled = False
        ' Only mode SAVE keeps the form open; the others close it, and ShowX then returns the
        ' record because _canceled is now False.
        If Mode <> "SAVE" Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Builds a PowerShell param() block: $PathToOutputFile first, then one [string] parameter per
    ''' entry of _parameterList, followed by a sample script body.
    ''' </summary>
    Private Sub RefreshRichTextBoxPowerShellScript()
        RichTextBoxPowerShellScript.Text = ""
        If Not IsNothing(_parameterList) Then
            RichTextBoxPowerShellScript.Text = "param(" & Environment.NewLine & Environment.NewLine
            RichTextBoxPowerShellScript.Text &= "# Take Variables like $MARA-BRGEW with "" - "" in braces ${MARA-BRGEW}" & Environment.NewLine
            RichTextBoxPowerShellScript.Text &= Environment.NewLine
            RichTextBoxPowerShellScript.Text &= "# These Parameters are available:" & Environment.NewLine
            RichTextBoxPowerShellScript.Text &= Environment.NewLine
            ' Parameters must be comma-separated with none after the last. c counts down so that,
            ' with two parameters, $PathToOutputFile and the first get a comma and the second, at
            ' c = 0, does not.
            Dim Comma As String = ""
            Dim c As Integer = _parameterList.Count
            If _parameterList.Count > 0 Then
                Comma = ","
            End If
            RichTextBoxPowerShellScript.Text &= "[string]" & Environment.NewLine & "$PathToOutputFile = """"" & Comma & Environment.NewLine & Environment.NewLine
            For Each parameter In _parameterList
                c -= 1
                RichTextBoxPowerShellScript.Text &= "[string]" & Environment.NewLine
                Dim mn As String = parameter.ParameterName
                ' PowerShell needs braces around variable names that contain a hyphen, so "A-B" is
                ' written as ${A-B}.
                If parameter.ParameterName.Contains("-") Then
                    mn = "{" & mn & "}"
                End If
                If c = 0 Then
                    Comma = ""
                End If
                ' Each line declares the parameter with an empty default and a trailing comment
                ' naming its ParameterDynpro and ParameterProgram.
                RichTextBoxPowerShellScript.Text &= "$" & mn & " = """"" & Comma & "      " & "# " & parameter.ParameterDynpro & ", " & parameter.ParameterProgram & Environment.NewLine
                RichTextBoxPowerShellScript.Text &= Environment.NewLine
            Next
            RichTextBoxPowerShellScript.Text &= ")" & Environment.NewLine
            RichTextBoxPowerShellScript.Text &= Environment.NewLine
            RichTextBoxPowerShellScript.Text &= "# Put your PowerShell Script here:" & Environment.NewLine
            RichTextBoxPowerShellScript.Text &= Environment.NewLine
            ' The sample body shows the received output path in a message box, so a test run shows
            ' that the value arrived.
            RichTextBoxPowerShellScript.Text &= "[System.Windows.Forms.MessageBox]::Show(""Output File Variable: $PathToOutputFile"", ""scnTX"", 0)"
            RichTextBoxPowerShellScript.Text &= Environment.NewLine
        End If
    End Sub

    ''' <summary>
    ''' Returns the text after the last "/", for example "a/b/c" gives "c"; a string without "/" is
    ''' returned whole.
    ''' </summary>
    Private Function GetLastString(ByVal pString As String) As String
        Dim pStringList As List(Of String) = pString.Split("/").ToList
        Dim lString As String = pStringList.LastOrDefault

        Return lString
    End Function

    ''' <summary>
    ''' Runs on the worker thread started by ButtonPathToOutputFile_Click; a cancelled dialog
    ''' empties the output path, and setting finished releases the waiting UI thread.
    ''' </summary>
    Private Sub GetExcelFilePathAndNameThrouFileDialog()
        finished = False
        Dim fileDialog As New OpenFileDialog
        fileDialog.Filter = "Excel File|*.xlsx|All Files|*.*"
        fileDialog.FileName = ""
        If fileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            _pathToOutputFile = fileDialog.FileName
        Else
            _pathToOutputFile = String.Empty
        End If
        finished = True
    End Sub

    ''' <summary>
    ''' Worker-thread counterpart for the script path; on cancel the path becomes empty, which
    ''' RefreshItems then shows.
    ''' </summary>
    Private Sub GetFileNameThrouFileDialog()
        finished = False
        Dim fileDialog As New OpenFileDialog
        fileDialog.Filter = "PowerShell Script|*.ps1|All Files|*.*"
        fileDialog.FileName = ""
        If fileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            _pathToPowerShellScript = fileDialog.FileName
        Else
            _pathToPowerShellScript = String.Empty
        End If
        finished = True
    End Sub

    ''' <summary>
    ''' Proposes the record name as the file name. _pathToPowerShellScript changes only after a
    ''' successful write, so a cancelled or failed save leaves the old path.
    ''' </summary>
    Private Sub GetSaveFileDialog()
        finished = False
        Dim fileDialog As New SaveFileDialog
        fileDialog.Filter = "PowerShell Script Files (*.ps1)|*.ps1"
        fileDialog.Title = "Save an PowerShell Script File"
        fileDialog.FileName = _powerShellScriptName
        fileDialog.CheckPathExists = True

        If fileDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            If (fileDialog.FileName <> "") Then
                ' A file that cannot be written is reported on this thread, which has no handler of
                ' its own, and the path stays as on cancel.
                Try
                    Dim fs As IO.FileStream = New IO.FileStream(fileDialog.FileName, IO.FileMode.Create)
                    Dim sw As IO.StreamWriter = New IO.StreamWriter(fs)

                    For Each s As String In _richTextBoxStringList
                        sw.WriteLine(s)
                    Next
                    sw.Close()
                    _pathToPowerShellScript = fileDialog.FileName
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        End If
        finished = True
    End Sub


    ''' <summary>
    ''' Pumps the UI message queue until ms milliseconds have passed, keeping the form responsive;
    ''' zero or a negative value returns at once.
    ''' </summary>
    Public Sub WaitOnGUI(ByVal ms As Integer)
        'See after how many milliscends the condition statement will be satisfied  
        Dim waitTill As DateTime = DateTime.Now.AddMilliseconds(ms)
        While DateTime.Compare(waitTill, DateTime.Now) > 0
            'Process all the events currently queued on the GUI thread  
            Application.DoEvents()
        End While
    End Sub

    Private Sub ComboBoxScriptType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxScriptType.SelectedIndexChanged
        RefreshLabelTexts()
    End Sub

    ''' <summary>
    ''' Shows the controls for the selected script type. Selecting Parameter also rebuilds the
    ''' memory-parameter combo and selects the record's current memory parameter.
    ''' </summary>
    Private Sub RefreshLabelTexts()
        Select Case ComboBoxScriptType.SelectedItem
            Case clsScript.ScriptTypes.PowerShell
                ButtonSaveAs.Visible = True
                ButtonSave.Visible = Not _isNew
                RichTextBoxPathToOutputFile.Visible = True
                RichTextBoxPathToPowerShellScript.Visible = True
                ButtonPathToOutputFile.Visible = True
                ButtonPathToPowerShellScript.Visible = True
                ButtonTest.Visible = True
                RichTextBoxPowerShellScript.Visible = True
                LabelMemoryParameter.Visible = False
                LabelMemoryValue.Visible = False
                ComboBoxMemoryParameter.Visible = False
                TextBoxValueMemory.Visible = False
                ButtonSave.Visible = Not _isNew
                Exit Sub
            ' Parameter records have no script file, so the file controls and Save As are hidden
            ' and Save is shown even for new records.
            Case clsScript.ScriptTypes.Parameter
                ButtonSave.Visible = True
                ButtonSaveAs.Visible = False
                RichTextBoxPathToOutputFile.Visible = False
                RichTextBoxPathToPowerShellScript.Visible = False
                ButtonPathToOutputFile.Visible = False
                ButtonPathToPowerShellScript.Visible = False
                ButtonTest.Visible = False
                RichTextBoxPowerShellScript.Visible = False
                LabelMemoryParameter.Visible = True
                LabelMemoryValue.Visible = True
                ComboBoxMemoryParameter.Visible = True
                TextBoxValueMemory.Visible = True
                ' The combo is rebuilt on every switch to this type so it reflects
                ' _memoryParameterList.
                ComboBoxMemoryParameter.Items.Clear()
                ' Index of the entry to select; it stays 0 when no entry matches, so the first
                ' parameter is selected.
                Dim GurkenKönia As Integer = 0
                If Not IsNothing(_memoryParameterList) Then
                    For Each parameter In _memoryParameterList
                        If parameter.ParameterType = clsParameter.ParameterTypes.Memory Then
                            ComboBoxMemoryParameter.Items.Add(parameter)
                            ' Parameters are matched by name; on a match the stored value is also
                            ' put into the value box.
                            If parameter.ParameterName = _powerShellScript.MParameter.ParameterName Then
                                GurkenKönia = ComboBoxMemoryParameter.Items.Count - 1
                                TextBoxValueMemory.Text = _powerShellScript.MParameter.ParameterValue
                            End If
                        End If
                    Next
                    If ComboBoxMemoryParameter.Items.Count > 0 Then ComboBoxMemoryParameter.SelectedIndex = GurkenKönia
                End If
        End Select
    End Sub
End Class
