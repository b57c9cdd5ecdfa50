Imports System.Reflection
Imports System.Threading

''' <summary>
''' Helpers of the core tests: the main window, clicks that open modal dialogs and a restart of
''' the lazily loaded settings and config parameters.
''' </summary>
Public Module CoreUI
    Public Function StartMain() As FormTreeView
        Return StartAndWaitFor(Of FormTreeView)(Sub() Service1.Main())
    End Function

    ''' <summary>
    ''' Opens a type node of the main window as a double-click does and waits for its list window.
    ''' </summary>
    Public Function OpenNode(Of T As Form)(pMain As FormTreeView, pNode As String) As T
        ' The tree fills in Load, which may still run when the window shows.
        Dim node = ReadUntil(pMain, Function() pMain.TreeViewConfiguration.Nodes(pNode), Function(x) x IsNot Nothing)
        RaiseLater(pMain.TreeViewConfiguration, "OnNodeMouseDoubleClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 2, 0, 0))
        Return WaitFor(Of T)()
    End Function

    ''' <summary>
    ''' Clicks without waiting, for clicks that open a modal dialog or a message box.
    ''' </summary>
    Public Sub ClickLater(pForm As Form, pButton As Object)
        pForm.BeginInvoke(Sub() pButton.PerformClick())
    End Sub

    ''' <summary>
    ''' Raises a control's event through its protected On... method, without waiting.
    ''' </summary>
    Public Sub RaiseLater(pControl As Control, pMethod As String, pArgs As EventArgs)
        Dim method = pControl.GetType().GetMethod(pMethod, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {pArgs.GetType()}, Nothing)
        pControl.BeginInvoke(Sub() method.Invoke(pControl, {pArgs}))
    End Sub

    ''' <summary>
    ''' Forgets the loaded settings and config parameters, so the next read loads them from the
    ''' store as a new start of the program does.
    ''' </summary>
    Public Sub Restart()
        For Each field In {"_loadedSettings", "_loadedConfigParameters"}
            GetType(FormTreeView).Assembly.GetType("ScanTX.GlobalModule").GetField(field, BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Nothing)
        Next
    End Sub
End Module
