' Runs PowerShell script text in a fresh runspace, with hashtable entries bound as named
' parameters, and can load that text from a script file first. ExecuteScript reads the file and
' awaits ProcessPowerShellScript. ProcessPowerShellScript builds a pipeline, calls FillVariables
' and joins the output objects line by line. A script error shows a message box, while errors in
' ExecuteScript are caught without any signal.
Imports System.Management.Automation.Runspaces
Imports System.Management.Automation
Imports System.IO
Imports System.Collections.ObjectModel


Public Class clsPowerShellScript
    Inherits XmlObject(Of clsPowerShellScript)

    Private _powrshellScriptName As String
    Private _pathToPowerShellScript As String
    Private _pathToOutputFile As String

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Sets the label shown for this property in property grids.
    ''' </summary>
    <System.ComponentModel.DisplayName(" PowerShell Name")>
    Public Property PowerShellScriptName As String
        Get
            Return _powrshellScriptName
        End Get
        Set(ByVal value As String)
            _powrshellScriptName = value
        End Set
    End Property
    Public Property PathToPowerShellScript As String
        Get
            Return _pathToPowerShellScript
        End Get
        Set(ByVal value As String)
            _pathToPowerShellScript = value
        End Set
    End Property
    Public Property PathToOutputFile As String
        Get
            Return _pathToOutputFile
        End Get
        Set(ByVal value As String)
            _pathToOutputFile = value
        End Set
    End Property

    ''' <summary>
    ''' Each key, converted with CStr, becomes a parameter name and its value is passed unchanged.
    ''' For example, {"Name","abc"} reaches the script as -Name abc. Parameters attach to
    ''' Commands(0), so the pipeline must already hold a command.
    ''' </summary>
    Public Sub FillVariables(ByRef pPipeline As Pipeline, pScriptParameter As Hashtable)
        If Not IsNothing(pScriptParameter) Then
            Dim enumParameter = pScriptParameter.GetEnumerator
            While enumParameter.MoveNext
                Dim mDict_Entry As DictionaryEntry = CType(enumParameter.Current, DictionaryEntry)
                Dim mVariable As New CommandParameter(CStr(mDict_Entry.Key), mDict_Entry.Value)
                pPipeline.Commands(0).Parameters.Add(mVariable)
            End While
        End If
    End Sub

    ''' <summary>
    ''' Runs synchronously on the caller's thread with a new runspace for each call, and returns
    ''' a completed task holding the script output (Nothing as result on a script error).
    ''' </summary>
    Public Function ProcessPowerShellScript(scriptText As String, Optional pScriptParameter As Hashtable = Nothing) As Threading.Tasks.Task(Of String)
        Dim runspace As Runspace = Runspaces.RunspaceFactory.CreateRunspace()
        runspace.Open()

        Dim pipeline As Pipeline = runspace.CreatePipeline()
        pipeline.Commands.AddScript(scriptText)
        ' Must follow AddScript, because FillVariables indexes the first command.
        FillVariables(pipeline, pScriptParameter)

        Dim results As Collection(Of PSObject)
        Try
            results = pipeline.Invoke()
            ' Closed right after Invoke; the Finally block disposes the runspace on both success
            ' and failure.
            runspace.Close()

            Dim stringbuilder As New System.Text.StringBuilder
            ' Each output object is rendered with ToString and followed by a line break, so
            ' outputs 1 and 2 give "1", break, "2", break.
            For Each obj In results
                stringbuilder.AppendLine(obj.ToString)
            Next
            Return Threading.Tasks.Task.FromResult(stringbuilder.ToString)
        Catch ex As Exception
            ' After the message, control reaches the final Return, which yields a completed task
            ' whose result is Nothing.
            MsgBox(ex.ToString)
        Finally
            runspace.Dispose()
        End Try
        Return Threading.Tasks.Task.FromResult(Of String)(Nothing)
    End Function

    Public Async Sub ExecuteScript(ByVal powerShellScriptNameAndPath As String, Optional pScriptParameter As Hashtable = Nothing)
        Dim mFileReader As StreamReader
        ' Proceeds only when the path is non-blank and the file exists; otherwise the call does
        ' nothing.
        If Not (IsNothing(powerShellScriptNameAndPath) Or
                String.IsNullOrEmpty(powerShellScriptNameAndPath) Or
                String.IsNullOrWhiteSpace(powerShellScriptNameAndPath) Or
                Not IO.File.Exists(powerShellScriptNameAndPath)) Then

            Try
                Using mStreamReader As StreamReader = New StreamReader(powerShellScriptNameAndPath)
                    mFileReader = mStreamReader


                    Dim sb As New Text.StringBuilder
                    Dim ln = ""

                    ' Reads until ReadLine returns Nothing, adding vbNewLine after each line,
                    ' including one extra break on the pass that hits end of file.
                    While (Not ln Is Nothing)
                        ln = mFileReader.ReadLine()
                        sb.Append(ln & vbNewLine)
                    End While

                    mFileReader.Close()
                    ' ProcessPowerShellScript returns an already completed task, so this await
                    ' resumes at once on the same thread.
                    Dim mRueckgabe = Await ProcessPowerShellScript(sb.ToString, pScriptParameter)
                End Using
            Catch ex As Exception
            End Try
        End If

    End Sub

End Class
