''' <summary>
''' Windows service class whose start and stop overrides are empty and do no work.
''' </summary>
Public Class Service1
   Inherits System.ServiceProcess.ServiceBase

   Protected Overrides Sub OnStart(ByVal args() As String)
   End Sub

   Protected Overrides Sub OnStop()
   End Sub
End Class
