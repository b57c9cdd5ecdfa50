''' <summary>
''' Modal picker that loads every saved clsWebScript, removes those matching the caller's exclusion
''' list by GUID, binds the rest to DataGridView1 and returns the pick. The select button, a row
''' double-click and the close button set the shared _canceled and _returnWebScript fields before
''' closing, and ShowDialog reads them once the modal loop ends.
''' </summary>
Public Class FormWebScriptSelect

    ''' <summary>
    ''' Starts True, so closing the form any other way makes ShowDialog return Nothing.
    ''' </summary>
    Private _canceled As Boolean = True
    Private _returnWebScript As clsWebScript = Nothing

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub FormWebScriptSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DataGridView1.AutoResizeColumns()
    End Sub

    Private Sub ButtonSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect.Click
        Dim selectedWebScript = GetSelectedItem()
        If Not IsNothing(selectedWebScript) Then
            _returnWebScript = selectedWebScript
            _canceled = False
            Me.Close()
        Else
            MsgBox("No WebScript selected.")
        End If
    End Sub

    ''' <summary>
    ''' Shadows rather than overrides, so calling ShowDialog through a Form reference runs the base
    ''' version without filtering.
    ''' </summary>
    Public Shadows Function ShowDialog(pDisabledWebScripts As List(Of clsWebScript)) As clsWebScript

        Dim loadedWebScripts As List(Of clsWebScript) = XmlObject(Of clsWebScript).LoadAll

        For Each disabledWebScript In pDisabledWebScripts
            loadedWebScripts.RemoveAll(Function(x) x.GUID = disabledWebScript.GUID)
        Next


        DataGridView1.DataSource = loadedWebScripts

        MyBase.ShowDialog()

        If _canceled Then
            Return Nothing
        Else
            Return _returnWebScript
        End If
    End Function

    ''' <summary>
    ''' Prefers whole-row selection, else takes the first selected cell's row, so cell-selection
    ''' mode still resolves a script.
    ''' </summary>
    Private Function GetSelectedItem() As clsWebScript
        If Not IsNothing(DataGridView1.SelectedRows) AndAlso DataGridView1.SelectedRows.Count > 0 Then
            Return DataGridView1.SelectedRows(0).DataBoundItem
        ElseIf Not IsNothing(DataGridView1.SelectedCells) AndAlso DataGridView1.SelectedCells.Count > 0 Then
            Dim rowIndex As Integer = DataGridView1.SelectedCells(0).RowIndex
            Return DataGridView1.Rows(rowIndex).DataBoundItem
        Else
            Return Nothing
        End If
    End Function

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' A header double-click gives RowIndex -1 and selects nothing.
        If e.RowIndex <> -1 Then
            _returnWebScript = DataGridView1.Rows(e.RowIndex).DataBoundItem
            _canceled = False
            Me.Close()
        End If
    End Sub

    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        _canceled = True
        Me.Close()
    End Sub
End Class
