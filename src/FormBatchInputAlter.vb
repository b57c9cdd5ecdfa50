Public Class FormBatchInputAlter
    Inherits Form
    Public Overloads Function ShowDialog(pBatchInput As clsBatchInput, Optional pNew As Boolean = False) As clsBatchInput
        Return Nothing
    End Function
End Class
