''' <summary>
''' The program's start: Sub Main opens the main window, which lists the stored objects by type.
''' </summary>
Public Class MainWindowTests
    <Fact>
    Public Sub SubMainShowsStoredScannerUnderItsTypeNode()
        Dim scanner As New clsScanner With {.ScannerName = "Main window test scanner"}
        XmlObject(Of clsScanner).Save(scanner)
        Try
            Dim main = StartMain()
            Dim names = ReadUntil(main, Function() Find(Of TreeView)(main, "TreeViewConfiguration").Nodes("Scanners").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToList(),
                                  Function(x) x.Count > 0)
            CloseForm(main)
            Assert.Contains("Main window test scanner", names)
        Finally
            XmlObject(Of clsScanner).Delete(scanner)
        End Try
    End Sub
End Class
