''' <summary>
''' Presents a web script's name, comment and control-element list in a view-only grid, or sets up a
''' new script with a generated unique name, and returns the script to the caller. ShowDialog and
''' Show fill the form from the given script or a new one, open the form, and then copy the text
''' boxes and grid source back into the script only if _canceled has been cleared. Save clears that
''' flag and Cancel sets it. Editing is handed to FormWebScriptCreate, after which the script is
''' reloaded by GUID. ItemChanged is raised after Save and after an accepted edit so listeners can
''' refresh.
''' </summary>
Public Class FormWebScriptAlter
    Private _webScript As clsWebScript = Nothing
    ''' <summary>
    ''' Starts True, so closing the window any way other than Save makes ShowDialog return Nothing.
    ''' </summary>
    Private _canceled As Boolean = True
    ''' <summary>
    ''' Set by Show, because the non-modal Show returns before the user acts, so ButtonSave_Click
    ''' must write the fields back itself.
    ''' </summary>
    Private _show As Boolean = False
    Protected Friend Event ItemChanged(sender As Object, e As EventArgs)

    ''' <summary>
    ''' If pNewWebScript is False and pWebScript is Nothing, the fields keep their current values
    ''' and _webScript is left unchanged.
    ''' </summary>
    Public Shadows Function ShowDialog(pWebScript As clsWebScript, Optional pNewWebScript As Boolean = False) As clsWebScript
        If Not pNewWebScript Then
            If Not IsNothing(pWebScript) Then
                _webScript = pWebScript
                RichTextBoxWebScriptName.Text = _webScript.WebScriptName
                DataGridView1.DataSource = _webScript.ControlElements
                RichTextBoxComment.Text = _webScript.Comment
            End If
        Else
            _webScript = New clsWebScript
            Dim actualsWebScripts As List(Of clsWebScript)
            actualsWebScripts = XmlObject(Of clsWebScript).LoadAll()
            Dim defaultsWebScriptName As String
            Dim defaultsWebScriptNameCount As String
            defaultsWebScriptName = "Web Script"
            ' The counter is a String, so += 1 converts it to a number and back, giving names such
            ' as "Web Script1" with no space before the digit.
            defaultsWebScriptNameCount = 1
            For i = 0 To actualsWebScripts.Count - 1
                If defaultsWebScriptName & defaultsWebScriptNameCount.ToString = actualsWebScripts(i).WebScriptName Then
                    defaultsWebScriptNameCount += 1
                    ' Setting i to -1 restarts the scan at index 0 after Next, so each new number
                    ' is checked against every saved name. For example, with "Web Script1" and
                    ' "Web Script2" saved, the name ends as "Web Script3".
                    i = -1
                End If
            Next
            RichTextBoxWebScriptName.Text = defaultsWebScriptName & defaultsWebScriptNameCount.ToString
            ' Uses 24-hour time followed by day.month.year.
            RichTextBoxComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy")
            _webScript.WebScriptName = RichTextBoxWebScriptName.Text
            _webScript.Comment = RichTextBoxComment.Text
        End If


        ' Blocks until the form closes; the Save and Cancel handlers set _canceled before calling
        ' Close.
        MyBase.ShowDialog()
        If Not IsNothing(_webScript) And Not _canceled Then
            _webScript.WebScriptName = RichTextBoxWebScriptName.Text
            _webScript.Comment = RichTextBoxComment.Text
            _webScript.ControlElements = DataGridView1.DataSource
            Return _webScript
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' MyBase.Show returns at once, so on a fresh form _canceled is still True here and this
    ''' returns Nothing; any save happens later in ButtonSave_Click.
    ''' </summary>
    Public Shadows Function Show(pWebScript As clsWebScript, Optional pNewWebScript As Boolean = False) As clsWebScript
        _show = True


        If Not pNewWebScript Then
            If Not IsNothing(pWebScript) Then
                _webScript = pWebScript
                RichTextBoxWebScriptName.Text = _webScript.WebScriptName
                DataGridView1.DataSource = _webScript.ControlElements
                RichTextBoxComment.Text = _webScript.Comment
            End If
        Else
            _webScript = New clsWebScript
            Dim actualsWebScripts As List(Of clsWebScript)
            actualsWebScripts = XmlObject(Of clsWebScript).LoadAll()
            Dim defaultsWebScriptName As String
            Dim defaultsWebScriptNameCount As String
            defaultsWebScriptName = "Web Script"
            defaultsWebScriptNameCount = 1
            For i = 0 To actualsWebScripts.Count - 1
                If defaultsWebScriptName & defaultsWebScriptNameCount.ToString = actualsWebScripts(i).WebScriptName Then
                    defaultsWebScriptNameCount += 1
                    i = -1
                End If
            Next
            RichTextBoxWebScriptName.Text = defaultsWebScriptName & defaultsWebScriptNameCount.ToString
            RichTextBoxComment.Text = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy")
            _webScript.WebScriptName = RichTextBoxWebScriptName.Text
            _webScript.Comment = RichTextBoxComment.Text
        End If


        MyBase.Show()
        If Not IsNothing(_webScript) And Not _canceled Then
            _webScript.WebScriptName = RichTextBoxWebScriptName.Text
            _webScript.Comment = RichTextBoxComment.Text
            _webScript.ControlElements = DataGridView1.DataSource
            Return _webScript
        Else
            Return Nothing
        End If
    End Function
    Private Sub FormWebScriptAlter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshItems()
        ' Runs after RefreshItems has bound the grid.
        ButtonSave.Visible = False
    End Sub
    ''' <summary>
    ''' Prefers a fully selected row, falls back to the row of the first selected cell, and returns
    ''' Nothing if neither exists.
    ''' </summary>
    Private Function GetSelectedItem() As clsControlElement
        If Not IsNothing(DataGridView1.SelectedRows) AndAlso DataGridView1.SelectedRows.Count > 0 Then
            Return DataGridView1.SelectedRows.Item(0).DataBoundItem
        ElseIf Not IsNothing(DataGridView1.SelectedCells) AndAlso DataGridView1.SelectedCells.Count > 0 Then
            Return DataGridView1.Rows(DataGridView1.SelectedCells.Item(0).RowIndex).DataBoundItem
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' The grid is rebound in both branches so it matches the list; the result reports whether
    ''' Remove found the item.
    ''' </summary>
    Private Function DeleteSelectedItem() As Boolean
        Dim selectedItem As clsControlElement = GetSelectedItem()
        If _webScript.ControlElements.Remove(selectedItem) Then
            RefreshItems()
            Return True
        Else
            RefreshItems()
            Return False
        End If
    End Function

    Private Sub RefreshItems()
        If Not IsNothing(_webScript) Then
            With DataGridView1
                .DataBindings.Clear()
                ' Clearing the source before rebinding makes the grid rebuild rows and columns
                ' even when the same list instance is assigned again.
                .DataSource = Nothing
                .DataMember = Nothing
                .DataSource = _webScript.ControlElements
                .Columns("Comment").Visible = False
                .Columns("Class_").Visible = False
                .Columns("InnerText").Visible = False
                .Columns("Type").Visible = False
                .Columns("Column").Visible = False
                .Columns("Result").Visible = False
                ' Disabling the grid keeps it display-only; changes go through ButtonEdit.
                .Enabled = False
            End With
        End If
    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click
        If _show Then
            _webScript.WebScriptName = RichTextBoxWebScriptName.Text
            _webScript.Comment = RichTextBoxComment.Text
            _webScript.ControlElements = DataGridView1.DataSource
        End If

        ' Raised before the flag is cleared and the form closes, so handlers run while the form is
        ' still open.
        RaiseEvent ItemChanged(Me, EventArgs.Empty)

        _canceled = False
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        _canceled = True
        Me.Close()
    End Sub

    Private Sub ButtonEdit_Click(sender As Object, e As EventArgs) Handles ButtonEdit.Click
        If Not IsNothing(_webScript) Then
            Dim FormScript As New FormWebScriptCreate
            If Not IsNothing(FormScript.ShowDialog(_webScript, False, False)) Then
                RaiseEvent ItemChanged(Me, EventArgs.Empty)
            End If

            ' Reloads from storage whatever the edit outcome, so the grid shows the stored
            ' version; if no script with that GUID exists, the form cancels itself.
            _webScript = XmlObject(Of clsWebScript).Load(_webScript.GUID)

            If IsNothing(_webScript) Then
                ButtonCancel_Click(Nothing, Nothing)
            End If

            RefreshItems()
        End If
    End Sub

    Private Sub OpenFormWebCreate()
        Dim Alterform As New FormWebScriptCreate
        Alterform.Show()
    End Sub

    Private Sub DataGridView1_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        ' Masks Value cells in rows whose Type cell is "password". The real value is kept in the
        ' row's Tag, and for example "abc" is shown as "***".
        If DataGridView1.Columns(e.ColumnIndex).Name = "Value" AndAlso Not e.Value = Nothing Then
            For Each item As DataGridViewRow In DataGridView1.Rows
                If item.Cells("Type").Value = "password" Then
                    If e.RowIndex = item.Index Then
                        DataGridView1.Rows(e.RowIndex).Tag = e.Value
                        e.Value = New String("*"c, e.Value.ToString.Length)
                    End If
                End If
            Next
        End If
    End Sub
End Class
