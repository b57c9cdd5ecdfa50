Public Class FormMessages
    Private _file As String
    Public Sub New(Text As String, Optional Header As String = "Log", Optional FileName As String = "")
        ' This call is required by the designer.
        InitializeComponent()
        _file = FileName
        ' Archiving needs a file name.
        If Not FileName = "" Then ButtonDelete.Visible = True
        RichTextBox.Text = Text
        Me.Text = Header
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub ButtonDelete_Click(sender As Object, e As EventArgs) Handles ButtonDelete.Click
        ' Renames rather than deletes, putting an underscore and a 14-digit timestamp after the
        ' full name, extension included.
        Dim lFileName As String = _file & "_" & Format(Now, "yyyyMMddHHmmss")

        Rename(_file, lFileName)
        Me.Close()
    End Sub
End Class
