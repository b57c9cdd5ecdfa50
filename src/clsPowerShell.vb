' Reads a PowerShell script from a file and runs script text in a new runspace, passing the
' entries of ScriptParameter as named parameters of the script and returning its output as text.
Imports System.Management.Automation
Imports System.Management.Automation.Runspaces
Imports System.Text
Imports System.IO


Public Class clsPowerShell
    Dim _scriptParameter As New Hashtable

    Public Property ScriptParameter As Hashtable
        Get
            Return _scriptParameter
        End Get
        Set(value As Hashtable)
            _scriptParameter = value
        End Set
    End Property

    ''' <summary>
    ''' Reads line by line; the last pass appends the terminating Nothing as an empty string, so the
    ''' text ends with one extra CRLF. Any read error returns a message text instead of throwing.
    ''' </summary>
    Public Function LoadScript(filename As String) As String
        Dim ret As String
        Try
            Dim fs As New StreamReader(filename)

            Dim sr1 As String
            Dim sreadall As New StringBuilder()
            sr1 = ""
            Do
                sr1 = fs.ReadLine()
                sreadall.Append(sr1 & vbCrLf)
            Loop Until sr1 Is Nothing
            fs.Close()
            ret = sreadall.ToString()

        Catch E As Exception
            ret = "The file could not be read:" & E.Message() & "\n"

        End Try
        Return ret
    End Function
    Public Function RunScript(scriptText As String) As String

        Dim runSpace As Runspace = RunspaceFactory.CreateRunspace
        runSpace.Open()

        Dim pipeline As Pipeline = runSpace.CreatePipeline
        pipeline.Commands.AddScript(scriptText)
        ' Adds four named parameters with empty values. Hashtable.Add throws ArgumentException if
        ' a key is already present, and this runs before the Try.
        _scriptParameter.Add("PositionNumber", "")
        _scriptParameter.Add("PurchaseOrder", "")
        _scriptParameter.Add("MaterialNumber", "")
        _scriptParameter.Add("PathToOutputFile", "")
        FillVariables(pipeline, ScriptParameter)

        Try
            ' Each result object becomes one line through ToString; any exception returns an empty
            ' string.
            Dim results As Collections.ObjectModel.Collection(Of PSObject) = pipeline.Invoke
            runSpace.Close()

            Dim stringBuilder As New StringBuilder
            For Each obj As PSObject In results
                stringBuilder.AppendLine(obj.ToString)
            Next
            Return stringBuilder.ToString
        Catch ex As Exception

            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Each entry becomes a CommandParameter, named by its key, on the first command, which is the
    ''' script added in RunScript; a Nothing table adds none.
    ''' </summary>
    Sub FillVariables(pPipeline As Pipeline, pScriptParameter As Hashtable)
        If Not IsNothing(pScriptParameter) Then
            Dim DictEnumerator As IDictionaryEnumerator = pScriptParameter.GetEnumerator

            While DictEnumerator.MoveNext
                Dim myDictionaryPair As DictionaryEntry = DirectCast(DictEnumerator.Current, DictionaryEntry)
                Dim tCommand As New CommandParameter(CType(myDictionaryPair.Key, String), myDictionaryPair.Value)
                pPipeline.Commands(0).Parameters.Add(tCommand)
            End While
        End If
    End Sub
End Class
