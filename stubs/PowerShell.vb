' Stand-in for System.Management.Automation and its Runspaces namespace (Windows PowerShell's
' engine, which does not run under Mono). It holds the members ScanTX calls and hands the work on to
' PowerShell 7 (pwsh): the environment variable PWSH names its path, else pwsh is taken from PATH.
Imports System.Collections.ObjectModel
Imports System.Diagnostics
Imports System.IO
Imports System.Text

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

        ' The parameters go through a file of base64 name/value lines and are splatted, so names
        ' such as MARA-BRGEW bind as they are. A parse error or an error that ends the script (throw)
        ' makes pwsh exit non-zero; other errors only go to stderr, as in a runspace.
        Private Const Wrapper As String =
            "param($Script, $Values)" & vbLf &
            "$PSStyle.OutputRendering = 'PlainText'" & vbLf &
            "try { $s = [ScriptBlock]::Create([IO.File]::ReadAllText($Script)) } catch { [Console]::Error.WriteLine($_.ToString()); exit 1 }" & vbLf &
            "$p = @{}" & vbLf &
            "foreach ($l in Get-Content -LiteralPath $Values) { if ($l) { $n, $v = $l.Split(' '); $p[[Text.Encoding]::UTF8.GetString([Convert]::FromBase64String($n))] = [Text.Encoding]::UTF8.GetString([Convert]::FromBase64String($v)) } }" & vbLf &
            "& $s @p" & vbLf

        ''' <summary>
        ''' Runs the first command's script with its parameters through pwsh and returns the output
        ''' lines. A script that fails to parse or ends with an error throws, with pwsh's error text.
        ''' </summary>
        Public Function Invoke() As Collection(Of Automation.PSObject)
            Dim folder = Path.Combine(Path.GetTempPath(), "ScanTX-pwsh-" & Guid.NewGuid.ToString("N"))
            Directory.CreateDirectory(folder)
            Try
                Dim values As New StringBuilder
                For Each parameter In Commands(0).Parameters
                    values.AppendLine(B64(parameter.Name) & " " & B64(If(parameter.Value Is Nothing, "", parameter.Value.ToString())))
                Next
                File.WriteAllText(Path.Combine(folder, "script.ps1"), Commands(0).CommandText)
                File.WriteAllText(Path.Combine(folder, "values.txt"), values.ToString())
                File.WriteAllText(Path.Combine(folder, "run.ps1"), Wrapper)
                Dim exe = Environment.GetEnvironmentVariable("PWSH")
                Dim arguments = String.Join(" ", {"run.ps1", "script.ps1", "values.txt"}.Select(Function(f) """" & Path.Combine(folder, f) & """"))
                Dim info As New ProcessStartInfo(If(String.IsNullOrEmpty(exe), "pwsh", exe), "-NoProfile -NonInteractive -File " & arguments) With {
                    .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True,
                    .StandardOutputEncoding = Encoding.UTF8, .StandardErrorEncoding = Encoding.UTF8, .CreateNoWindow = True}
                Using process = Diagnostics.Process.Start(info)
                    Dim errors = process.StandardError.ReadToEndAsync()
                    Dim result As New Collection(Of Automation.PSObject)
                    Do While Not process.StandardOutput.EndOfStream
                        result.Add(New Automation.PSObject(process.StandardOutput.ReadLine()))
                    Loop
                    process.WaitForExit()
                    If process.ExitCode <> 0 Then
                        Throw New InvalidOperationException("PowerShell script failed (exit code " & process.ExitCode & "): " & errors.Result.Trim())
                    End If
                    Return result
                End Using
            Finally
                Directory.Delete(folder, True)
            End Try
        End Function

        Private Shared Function B64(text As String) As String
            Return Convert.ToBase64String(Encoding.UTF8.GetBytes(text))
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
        Public Sub Dispose()
        End Sub
    End Class

    Public NotInheritable Class RunspaceFactory
        Public Shared Function CreateRunspace() As Runspace
            Return New Runspace
        End Function
    End Class
End Namespace
