' Stand-in for System.Management.Automation and its Runspaces namespace (Windows PowerShell's
' engine, which does not run under Mono). It holds the members ScanTX calls.
Imports System.Collections.ObjectModel

Namespace System.Management.Automation
    Public Class PSObject
        Private ReadOnly _value As Object
        Public Sub New(value As Object)
            _value = value
        End Sub
        Public Overrides Function ToString() As String
            Return If(_value Is Nothing, "", _value.ToString())
        End Function
    End Class
End Namespace

Namespace System.Management.Automation.Runspaces
    Public Class CommandParameter
        Public Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property Value As Object
    End Class

    Public Class CommandParameterCollection
        Inherits Collection(Of CommandParameter)
    End Class

    Public Class Command
        Public Sub New(text As String)
            Me.CommandText = text
        End Sub
        Public ReadOnly Property CommandText As String
        Public ReadOnly Property Parameters As New CommandParameterCollection
    End Class

    Public Class CommandCollection
        Inherits Collection(Of Command)
        Public Sub AddScript(scriptContents As String)
            Add(New Command(scriptContents))
        End Sub
    End Class

    Public Class Pipeline
        Public ReadOnly Property Commands As New CommandCollection
        Public Function Invoke() As Collection(Of Automation.PSObject)
            Return New Collection(Of Automation.PSObject)
        End Function
    End Class

    Public Class Runspace
        Public Sub Open()
        End Sub
        Public Function CreatePipeline() As Pipeline
            Return New Pipeline
        End Function
        Public Sub Close()
        End Sub
    End Class

    Public NotInheritable Class RunspaceFactory
        Public Shared Function CreateRunspace() As Runspace
            Return New Runspace
        End Function
    End Class
End Namespace
