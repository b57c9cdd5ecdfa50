''' <summary>
''' The main window: one node per stored configuration type with the names of its objects. Opening
''' a type node opens that type's list window; the tree reloads when a list reports a change.
''' </summary>
Public Class FormTreeView

    Private Sub FormTreeView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Puts a stored licence key into effect.
        Lizenz.Initialize()
        RefreshTree()
    End Sub

    Private Sub FormTreeView_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Auto-start runs once: Me.Show() after capture raises Shown again under Mono.
        RemoveHandler MyBase.Shown, AddressOf FormTreeView_Shown
        If Settings.AutoStartCaptureMode Then StartCapture()
    End Sub

    Private Sub FormTreeView_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        XmlObject(Of clsSettings).Save(Settings)
        CleanupConnections()
    End Sub

    Private Sub RefreshTree()
        TreeViewConfiguration.BeginUpdate()
        TreeViewConfiguration.Nodes.Clear()
        AddTypeNode("Scanners", XmlObject(Of clsScanner).LoadAll().Select(Function(x) x.ScannerName))
        AddTypeNode("Activities", XmlObject(Of clsActivity).LoadAll().Select(Function(x) x.ActivityName))
        AddTypeNode("Transactions", XmlObject(Of clsTransaction).LoadAll().Select(Function(x) x.TransactionName))
        AddTypeNode("SAP Configs", XmlObject(Of Sap.SapConfig).LoadAll().Select(Function(x) x.ConfigName))
        AddTypeNode("Batch Inputs", XmlObject(Of clsBatchInput).LoadAll().Select(Function(x) x.BatchInputName))
        AddTypeNode("GUI Scriptings", XmlObject(Of clsGuiScripting).LoadAll().Select(Function(x) x.GuiScriptingName))
        AddTypeNode("Parameters", XmlObject(Of clsParameter).LoadAll().Select(Function(x) x.ParameterName))
        AddTypeNode("Triggers", XmlObject(Of clsTrigger).LoadAll().Select(Function(x) x.TriggerName))
        AddTypeNode("Barcodes", XmlObject(Of clsBarcode).LoadAll().Select(Function(x) x.BarcodeName))
        AddTypeNode("Beacons", XmlObject(Of clsBeacon).LoadAll().Select(Function(x) x.BeaconsName))
        AddTypeNode("BLE Points", XmlObject(Of clsBlePoint).LoadAll().Select(Function(x) x.BlePointName))
        AddTypeNode("PowerShell Scripts", XmlObject(Of clsScript).LoadAll().Select(Function(x) x.PowerShellScriptName))
        AddTypeNode("Web Scripts", XmlObject(Of clsWebScript).LoadAll().Select(Function(x) x.WebScriptName))
        AddTypeNode("Config Parameters", XmlObject(Of clsConfigParameter).LoadAll().Select(Function(x) x.ParameterName))
        TreeViewConfiguration.EndUpdate()
    End Sub

    Private Sub AddTypeNode(pText As String, pNames As IEnumerable(Of String))
        Dim node As TreeNode = TreeViewConfiguration.Nodes.Add(pText, pText)
        For Each lName In pNames
            node.Nodes.Add(lName)
        Next
    End Sub

    Private Sub TreeViewConfiguration_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeViewConfiguration.NodeMouseDoubleClick
        OpenList(e.Node)
    End Sub

    Private Sub TreeViewConfiguration_KeyDown(sender As Object, e As KeyEventArgs) Handles TreeViewConfiguration.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Not IsNothing(TreeViewConfiguration.SelectedNode) Then OpenList(TreeViewConfiguration.SelectedNode)
    End Sub

    ''' <summary>
    ''' Opens the list window of the node's type; a child node opens the list of its type.
    ''' </summary>
    Private Sub OpenList(pNode As TreeNode)
        Dim typeNode As TreeNode = If(IsNothing(pNode.Parent), pNode, pNode.Parent)
        If typeNode.Name = "Parameters" AndAlso pNode IsNot typeNode Then
            ' A parameter's node lists the parameters of its SAP screen.
            Dim param As clsParameter = XmlObject(Of clsParameter).LoadAll()(pNode.Index)
            Dim paramForm As New FormParameterChosedList With {.Owner = Me}
            AddHandler paramForm.ItemChanged, AddressOf List_ItemChanged
            paramForm.Show(param.ParameterDynpro & " " & param.ParameterProgram)
            Return
        End If
        Select Case typeNode.Name
            Case "Batch Inputs"
                Dim form As New FormBatchInputList With {.Owner = Me}
                AddHandler form.ItemChanged, AddressOf List_ItemChanged
                form.Show()
            Case "SAP Configs"
                Dim form As New FormSapConfigList With {.Owner = Me}
                AddHandler form.ItemChanged, AddressOf List_ItemChanged
                form.Show()
            Case "GUI Scriptings"
                Dim form As New FormGuiScriptingList With {.Owner = Me}
                AddHandler form.ItemChanged, AddressOf List_ItemChanged
                form.Show()
            Case "Config Parameters"
                Dim form As New FormConfigPList With {.Owner = Me}
                AddHandler form.ItemChanged, AddressOf List_ItemChanged
                form.Show()
            Case Else
                Dim form As New FormItemList With {.Owner = Me}
                AddHandler form.ItemChanged, AddressOf List_ItemChanged
                form.Show(NewItemOfType(typeNode.Name), typeNode.Name, LoadLists())
        End Select
    End Sub

    Private Function NewItemOfType(pTypeName As String) As Object
        Select Case pTypeName
            Case "Scanners" : Return New clsScanner
            Case "Activities" : Return New clsActivity
            Case "Transactions" : Return New clsTransaction
            Case "Batch Inputs" : Return New clsBatchInput
            Case "Parameters" : Return New clsParameter
            Case "Triggers" : Return New clsTrigger
            Case "Barcodes" : Return New clsBarcode
            Case "Beacons" : Return New clsBeacon
            Case "BLE Points" : Return New clsBlePoint
            Case "PowerShell Scripts" : Return New clsScript
            Case Else : Return New clsWebScript
        End Select
    End Function

    ''' <summary>
    ''' The lists FormItemList shows first, read from the stores.
    ''' </summary>
    Private Function LoadLists() As XmlListsDB
        Return New XmlListsDB With {
            .Scanners = XmlObject(Of clsScanner).LoadAll(),
            .Activities = XmlObject(Of clsActivity).LoadAll(),
            .Transactions = XmlObject(Of clsTransaction).LoadAll(),
            .BatchInputs = XmlObject(Of clsBatchInput).LoadAll(),
            .Parameters = XmlObject(Of clsParameter).LoadAll(),
            .Triggers = XmlObject(Of clsTrigger).LoadAll(),
            .Barcodes = XmlObject(Of clsBarcode).LoadAll(),
            .Beacons = XmlObject(Of clsBeacon).LoadAll(),
            .BlePoints = XmlObject(Of clsBlePoint).LoadAll(),
            .PowerShellScripts = XmlObject(Of clsScript).LoadAll(),
            .WebScripts = XmlObject(Of clsWebScript).LoadAll()}
    End Function

    Private Sub List_ItemChanged(sender As Object, e As EventArgs)
        RefreshTree()
    End Sub

    Private Sub StartCapture()
        Using form As New FormInput
            Me.Hide()
            form.ShowDialog()
        End Using
        Me.Show()
        RefreshTree()
    End Sub

    Private Sub ToolStripButtonStartCapture_Click(sender As Object, e As EventArgs) Handles ToolStripButtonStartCapture.Click
        StartCapture()
    End Sub

    Private Sub ToolStripButtonGuidedConfiguration_Click(sender As Object, e As EventArgs) Handles ToolStripButtonGuidedConfiguration.Click
        Dim form As New FormGuidedConfiguration With {.Owner = Me}
        AddHandler form.ItemChanged, AddressOf List_ItemChanged
        form.Show()
    End Sub

    Private Sub ToolStripButtonDeveloper_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDeveloper.Click
        Dim form As New FormMain With {.Owner = Me}
        form.Show()
    End Sub

    Private Sub ToolStripButtonAbout_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAbout.Click
        Dim form As New FormAbout
        form.ShowDialog()
    End Sub
End Class
