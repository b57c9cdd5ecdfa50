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

    ''' <summary>
    ''' The Batch Inputs node opens the batch-input list; one made there shows in the tree.
    ''' </summary>
    <Fact>
    Public Sub BatchInputsNodeOpensItsListAndTheTreeShowsANewOne()
        Dim main = StartMain()
        Dim list = OpenNode(Of FormBatchInputList)(main, "Batch Inputs")
        Click(list, "ButtonNewBatchInput")
        Dim alter = WaitFor(Of FormBatchInputAlter)()
        SetText(alter, "RichTextBoxBatchInputName", "Main window batch input")
        Click(alter, "ButtonSave")
        Dim names = ReadUntil(main, Function() main.TreeViewConfiguration.Nodes("Batch Inputs").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToList(),
                              Function(x) x.Contains("Main window batch input"))
        CloseForm(list)
        CloseForm(main)
        XmlObject(Of clsBatchInput).LoadAll().FindAll(Function(x) x.BatchInputName = "Main window batch input").ForEach(Sub(x) XmlObject(Of clsBatchInput).Delete(x))
        Assert.Contains("Main window batch input", names)
    End Sub

    ''' <summary>
    ''' A parameter's node lists the parameters of its SAP screen; the Parameters node keeps its list.
    ''' </summary>
    <Fact>
    Public Sub ParameterNodeListsTheParametersOfItsScreen()
        Dim parameters = {New clsParameter With {.ParameterName = "Main window MATNR", .ParameterDynpro = "0060", .ParameterProgram = "SAPLMGMM"},
                          New clsParameter With {.ParameterName = "Main window MTART", .ParameterDynpro = "0060", .ParameterProgram = "SAPLMGMM"},
                          New clsParameter With {.ParameterName = "Main window VBELN", .ParameterDynpro = "0101", .ParameterProgram = "SAPMV45A"}}
        For Each lParameter In parameters
            XmlObject(Of clsParameter).Save(lParameter)
        Next
        Try
            Dim main = StartMain()
            Dim node = ReadUntil(main, Function() main.TreeViewConfiguration.Nodes("Parameters").Nodes.Cast(Of TreeNode)().FirstOrDefault(Function(n) n.Text = "Main window MTART"), Function(n) n IsNot Nothing)
            RaiseLater(main.TreeViewConfiguration, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0))
            Dim list = WaitFor(Of FormParameterChosedList)()
            Dim names = ReadUntil(list, Function() list.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) DirectCast(r.DataBoundItem, clsParameter).ParameterName).ToList(), Function(x) x.Count > 0)
            CloseForm(list)
            CloseForm(main)
            Assert.Equal({"Main window MATNR", "Main window MTART"}, names.OrderBy(Function(x) x))
        Finally
            For Each lParameter In parameters
                XmlObject(Of clsParameter).Delete(lParameter)
            Next
        End Try
    End Sub
End Class
