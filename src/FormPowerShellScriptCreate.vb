''' <summary>
''' Builds a PowerShell script skeleton in the rich text box from a trigger's parameters, then shows
''' the form modally. An empty param block is written first, followed by one comment line per
''' parameter giving its name as a variable plus its dynpro, program and the last slash-separated
''' segment of its field. Cancel closes the form. A helper lets the user pick an .xlsx file and
''' reads its worksheet names through the ACE OLE DB provider into a local list.
''' </summary>
Public Class FormPowerShellScriptCreate
    Private _trigger As clsTrigger = Nothing
    Public Overloads Sub ShowDialog(pTriger As clsTrigger)
        ' The box is cleared first so that a Nothing trigger still opens an empty editor rather
        ' than showing earlier text.
        Me.RichTextBoxPowerShellScript.Text = ""
        If IsNothing(pTriger) = False Then
            _trigger = pTriger
            Me.RichTextBoxPowerShellScript.Text = "param(" & vbNewLine & vbNewLine & ")" & vbNewLine & vbNewLine
            Me.RichTextBoxPowerShellScript.Text &= System.Environment.NewLine()
            Me.RichTextBoxPowerShellScript.Text &= "# These Paratemers are available:"
            Me.RichTextBoxPowerShellScript.Text &= System.Environment.NewLine()
            For Each vParameter As clsParameter In _trigger.Parameters
                ' For example, parameter "p1" with dynpro "100", program "PRG" and field "A/B/C"
                ' produces "$p1      # 100, PRG, C".
                Me.RichTextBoxPowerShellScript.Text &= "$" & vParameter.ParameterName & "      # " & vParameter.ParameterDynpro & ", " & vParameter.ParameterProgram & ", " & GetLastString(vParameter.Field)
                Me.RichTextBoxPowerShellScript.Text &= System.Environment.NewLine()
            Next
        End If

        ' Blocks until the form closes, so all text is built before the dialog appears.
        MyBase.ShowDialog()

    End Sub

    Private Sub FormPowerShellScriptCreate_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click

    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub GetOpenFileDialog()
        Dim vOpenFileDialog As New OpenFileDialog()

        vOpenFileDialog.Filter = "Excel|*.xlsx"

        'If file is selected then  
        If vOpenFileDialog.ShowDialog() = DialogResult.OK Then
            Dim conString As String
            conString = String.Format("Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Extended Properties='Excel 12.0 Xml;HDR=YES'", vOpenFileDialog.FileName)
            Dim con As New Data.OleDb.OleDbConnection(conString)
            Dim dt As New DataTable
            Try
                con.Open()
                'Provides Schema information about the Excel file  
                dt = con.GetSchema("Tables", {Nothing, Nothing, Nothing, "TABLE"})
            Catch ex As Exception
                Call clsTopMostMessageBox.Show("Could not read data. Original error: " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' Runs whether or not opening failed; after a failure dt is still the empty table
            ' created above, so the loop below is skipped.
            con.Dispose()
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                Dim vSheetNames As New List(Of String)
                For Each row As DataRow In dt.Rows
                    vSheetNames.Add(row("TABLE_NAME").ToString())
                Next
            End If
        End If
    End Sub

    Private Function GetLastString(pString As String) As String
        ' Returns the text after the last slash, e.g. "A/B/C" gives "C"; a string without a slash
        ' comes back whole.
        Return pString.Split("/"c).ToList.LastOrDefault
    End Function

End Class
