<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Service1
   Inherits System.ServiceProcess.ServiceBase

   'UserService overrides dispose to clean up the component list.
   <System.Diagnostics.DebuggerNonUserCode()>
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      Try
         If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
         End If
      Finally
         MyBase.Dispose(disposing)
      End Try
   End Sub

   ' The main entry point for the process
   <STAThread()>
   <System.Diagnostics.DebuggerNonUserCode()>
   Shared Sub Main()
      Dim ServicesToRun() As System.ServiceProcess.ServiceBase

      ' More than one NT Service may run within the same process. To add
      ' another service to this process, change the following line to
      ' create a second service object. For example,
      '
      '   ServicesToRun = New System.ServiceProcess.ServiceBase () {New Service1, New MySecondUserService}
      '

         ServicesToRun = New System.ServiceProcess.ServiceBase() {New Service1}
      If Environment.UserInteractive OrElse Type.GetType("Mono.Runtime") IsNot Nothing Then
         ' Under Mono an unhandled exception in a window ends the message loop: show it and go on, as Windows does.
         If Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler Application.ThreadException, Sub(sender, e) MsgBox(e.Exception.Message)
         Dim _Form As New FormTreeView
         _Form.ShowDialog()
      Else

      System.ServiceProcess.ServiceBase.Run(ServicesToRun)

      End If
   End Sub

   'Required by the Service Component Designer
   Private components As System.ComponentModel.IContainer

   ' NOTE: The following procedure is required by the Component Designer
   ' It can be modified using the Component Designer.  Do not modify it
   ' using the code editor.
   <System.Diagnostics.DebuggerStepThrough()>
   Private Sub InitializeComponent()
      components = New System.ComponentModel.Container()
      Me.ServiceName = "Service1"
   End Sub

End Class
