Imports System.IO
Imports System.Threading

' Forms, ports and the store are shared by the whole run, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs forms of the program on their own STA thread, as Sub Main does, and reaches into them.
''' </summary>
Public Module UI
    ''' <summary>
    ''' Starts pStart on a new STA thread and waits until a form of type T is open.
    ''' </summary>
    Public Function StartAndWaitFor(Of T As Form)(pStart As Action, Optional pTimeoutSeconds As Integer = 30) As T
        Dim thread As New Thread(Sub() pStart())
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        Return WaitFor(Of T)(pTimeoutSeconds)
    End Function

    Public Function WaitFor(Of T As Form)(Optional pTimeoutSeconds As Integer = 30) As T
        Dim until = DateTime.Now.AddSeconds(pTimeoutSeconds)
        While DateTime.Now < until
            Dim found = OpenForms().OfType(Of T)().FirstOrDefault()
            If found IsNot Nothing AndAlso found.IsHandleCreated AndAlso found.Visible Then Return found
            Thread.Sleep(100)
        End While
        Throw New TimeoutException("No " & GetType(T).Name & " opened.")
    End Function

    ''' <summary>
    ''' Waits for a form of exactly the type pType.
    ''' </summary>
    Public Function WaitForForm(pType As Type, Optional pTimeoutSeconds As Integer = 30) As Form
        Dim until = DateTime.Now.AddSeconds(pTimeoutSeconds)
        While DateTime.Now < until
            Dim found = OpenForms().FirstOrDefault(Function(f) f.GetType() Is pType AndAlso f.IsHandleCreated AndAlso f.Visible)
            If found IsNot Nothing Then Return found
            Thread.Sleep(100)
        End While
        Throw New TimeoutException("No " & pType.Name & " opened.")
    End Function

    Public Function OpenForms() As List(Of Form)
        Try
            Return Application.OpenForms.Cast(Of Form)().ToList()
        Catch ex As InvalidOperationException
            Return New List(Of Form)
        End Try
    End Function

    ''' <summary>
    ''' Runs pAction on the form's thread and returns its result.
    ''' </summary>
    Public Function OnForm(Of TResult)(pForm As Form, pAction As Func(Of TResult)) As TResult
        Return DirectCast(pForm.Invoke(pAction), TResult)
    End Function

    ''' <summary>
    ''' Reads from the form on its thread until pDone holds for the value (the form may still be
    ''' loading), and returns the last value read.
    ''' </summary>
    Public Function ReadUntil(Of TResult)(pForm As Form, pRead As Func(Of TResult), pDone As Func(Of TResult, Boolean), Optional pTimeoutSeconds As Integer = 30) As TResult
        Dim until = DateTime.Now.AddSeconds(pTimeoutSeconds)
        Dim value As TResult
        Do
            Try
                value = OnForm(pForm, pRead)
                If pDone(value) Then Return value
            Catch ex As Exception When DateTime.Now < until
            End Try
            Thread.Sleep(100)
        Loop While DateTime.Now < until
        Return value
    End Function

    Public Sub OnForm(pForm As Form, pAction As Action)
        pForm.Invoke(pAction)
    End Sub

    Public Function Find(Of T As Control)(pForm As Form, pName As String) As T
        Return DirectCast(pForm.Controls.Find(pName, True).First(), T)
    End Function

    Public Sub CloseForm(pForm As Form)
        pForm.Invoke(Sub() pForm.Close())
    End Sub

    ''' <summary>
    ''' Clicks without waiting, since the click may open a modal dialog.
    ''' </summary>
    Public Sub Click(pForm As Form, pButton As String)
        pForm.BeginInvoke(Sub() Find(Of Button)(pForm, pButton).PerformClick())
    End Sub

    Public Sub WaitClosed(pForm As Form)
        Dim until = DateTime.Now.AddSeconds(30)
        Do Until pForm.IsDisposed OrElse Not pForm.Visible OrElse DateTime.Now > until
            Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>
    ''' A MsgBox open on any thread (a MessageBoxForm under Mono), or Nothing after pSeconds.
    ''' </summary>
    Public Function WaitForMessageBox(Optional pSeconds As Double = 30) As Form
        Dim until = DateTime.Now.AddSeconds(pSeconds)
        Do
            Dim box = OpenForms().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible)
            If box IsNot Nothing Then Return box
            Thread.Sleep(100)
        Loop While DateTime.Now < until
        Return Nothing
    End Function

    Public Function MessageText(pBox As Form) As String
        Return CStr(pBox.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(pBox))
    End Function

    Public Sub Answer(pBox As Form, pButton As String)
        OnForm(pBox, Sub() pBox.Controls.OfType(Of Button)().First(Function(b) b.Text = pButton).PerformClick())
    End Sub

    ''' <summary>
    ''' Waits for a MsgBox, closes it and returns its text.
    ''' </summary>
    Public Function CloseMessageBox() As String
        Dim box = WaitForMessageBox()
        If box Is Nothing Then Throw New TimeoutException("No message box opened.")
        Dim text = MessageText(box)
        CloseForm(box)
        Return text
    End Function

    Public Sub SetText(pForm As Form, pName As String, pText As String)
        OnForm(pForm, Sub() Find(Of Control)(pForm, pName).Text = pText)
    End Sub

    ''' <summary>
    ''' Selects the grid row bound to the object with pGuid, then clicks pButton.
    ''' </summary>
    Public Sub Pick(pForm As Form, pGrid As String, pGuid As Guid, pButton As String)
        OnForm(pForm, Sub()
                          Dim grid = Find(Of DataGridView)(pForm, pGrid)
                          Dim row = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CObj(r.DataBoundItem).GUID = pGuid)
                          grid.CurrentCell = row.Cells(grid.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.Visible).Index)
                      End Sub)
        Click(pForm, pButton)
    End Sub

    ''' <summary>
    ''' Sends a typed character to the control as a window message, the way a key reaches it, so
    ''' what its handlers throw takes the path of a real key. Does not wait.
    ''' </summary>
    Public Sub TypeLater(pControl As Control, pChar As Char)
        Dim xplatUI = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
        Dim msgType = GetType(Form).Assembly.GetType("System.Windows.Forms.Msg")
        Dim send = xplatUI.GetMethod("SendMessage", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public, Nothing, {GetType(IntPtr), msgType, GetType(IntPtr), GetType(IntPtr)}, Nothing)
        ' &H102 is WM_CHAR.
        pControl.BeginInvoke(Sub() send.Invoke(Nothing, {pControl.Handle, [Enum].ToObject(msgType, &H102), New IntPtr(AscW(pChar)), IntPtr.Zero}))
    End Sub

    Public Function TempFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "ScanTX-test-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    Public Sub WaitUntil(pDone As Func(Of Boolean), Optional pTimeoutSeconds As Integer = 60)
        Dim until = DateTime.Now.AddSeconds(pTimeoutSeconds)
        While Not pDone() AndAlso DateTime.Now < until
            Thread.Sleep(200)
        End While
    End Sub

End Module

''' <summary>
''' A dialog of the program run on its own STA thread as its caller runs it, and what it returned.
''' </summary>
Public Class Dialog(Of T As Form)
    Public ReadOnly Form As T
    Private _result As Object
    Private ReadOnly _done As New ManualResetEvent(False)

    Public Sub New(pShow As Func(Of Object))
        Form = StartAndWaitFor(Of T)(Sub()
                                         _result = pShow()
                                         _done.Set()
                                     End Sub)
    End Sub

    Public Function Result() As Object
        Assert.True(_done.WaitOne(30000), GetType(T).Name & " did not close.")
        Return _result
    End Function
End Class

