Public Class FormGuiScriptingAlter
    Inherits Form
    Public Overloads Function ShowDialog(pGuiScripting As clsGuiScripting, Optional pNew As Boolean = False) As clsGuiScripting
        Return Nothing
    End Function
End Class
