Public Class FormChooseSapGui
    Inherits Form
    Public Overloads Function ShowDialog(pApplication As SAPFEWSELib.GuiApplication) As String
        Return ""
    End Function
End Class
