' Runs one configured step, either a PowerShell script read from disk or a parameter assignment.
' ExecuteScript picks the path by ScriptType. The Parameter kind copies MParameter's value into
' the last SAP info entry. The PowerShell kind reads the file into one string and hands it to
' ProcessPowerShellScript, which opens a fresh runspace per call, adds the script, lets
' FillVariables attach the hashtable entries as named parameters, and joins the output objects'
' text.
Imports System.ComponentModel
Imports System.Management.Automation
Imports System.Text
Public Class clsScript
    Inherits XmlObject(Of clsScript)

#Region "Constructor"
    ''' <summary>
    ''' Starts with an empty parameter, so the Parameter branch of ExecuteScript can read
    ''' MParameter's name without a null check.
    ''' </summary>
    Public Sub New()
        mParameter = New clsParameter
    End Sub
#End Region


#Region "Declarations"
    Private _powrshellScriptName As String
    Private _pathToPowerShellScript As String
    Private _pathToOutputFile As String
    Private _mParameter As clsParameter
#End Region

#Region "Properties"
    ''' <summary>
    ''' Labels line up with ScriptTypes by position: index 0 is PowerShell and index 1 is Parameter.
    ''' </summary>
    Public _ScriptTypesString() As String = {"Power Shell", "Set Parameter"}
    Public Enum ScriptTypes
        PowerShell
        Parameter
    End Enum
    Private _scriptType As ScriptTypes
    <DisplayName("Script Type")>
    Public Property ScriptType As ScriptTypes
        Get
            Return _scriptType
        End Get
        Set(Value As ScriptTypes)
            _scriptType = Value
        End Set
    End Property
    <DisplayName("Script Name")>
    Public Property PowerShellScriptName() As String
        Get
            ' The path properties below behave the same way: an unset value reads as an empty
            ' string, never Nothing.
            If IsNothing(_powrshellScriptName) Then
                Return ""
            End If
            Return _powrshellScriptName
        End Get
        Set(value As String)
            _powrshellScriptName = value
        End Set
    End Property
    Public Property PathToPowerShellScript() As String
        Get
            If IsNothing(_pathToPowerShellScript) Then
                Return ""
            End If
            Return _pathToPowerShellScript
        End Get
        Set(value As String)
            _pathToPowerShellScript = value
        End Set
    End Property
    Public Property PathToOutputFile() As String
        Get
            If IsNothing(_pathToOutputFile) Then
                Return ""
            End If
            Return _pathToOutputFile
        End Get
        Set(value As String)
            _pathToOutputFile = value
        End Set
    End Property


    Public Property MParameter As clsParameter
        Get
            Return _mParameter
        End Get
        Set(ByVal Value As clsParameter)
            _mParameter = Value
        End Set
    End Property


#End Region

#Region "Methods"
    ''' <summary>
    ''' Requires a pipeline that already holds a command, since every entry is attached to
    ''' Commands.Item(0); a Nothing table adds nothing. Keys pass through CStr, so a key of 5
    ''' becomes the parameter name 5.
    ''' </summary>
    Public Sub FillVariables(ByRef pPipeline As Management.Automation.Runspaces.Pipeline, pScriptParameter As Hashtable)
        If Not IsNothing(pScriptParameter) Then
            Dim lTablenEnumerator = pScriptParameter.GetEnumerator
            While lTablenEnumerator.MoveNext = True
                Dim lDictionaryEntry = DirectCast(lTablenEnumerator.Current, DictionaryEntry)
                Dim lParameter As New Management.Automation.Runspaces.CommandParameter(CStr(lDictionaryEntry.Key), lDictionaryEntry.Value)
                pPipeline.Commands.Item(0).Parameters.Add(lParameter)
            End While
        End If

    End Sub
    Public Sub ExecuteScript(powerShellScriptNameAndPath As String,
                                    Optional pScriptParameter As Hashtable = Nothing,
                                    Optional ByRef SapInfoList As List(Of FormInput.SapInfos) = Nothing)

        ' The first parameter of the latest entry whose name matches receives the value; without
        ' an entry nothing is copied.
        If Me.ScriptType = ScriptTypes.Parameter Then
            If Not IsNothing(SapInfoList) AndAlso Not IsNothing(SapInfoList.LastOrDefault.ParameterList) Then
                For Each lParameter In SapInfoList.LastOrDefault.ParameterList
                    If lParameter.ParameterName = MParameter.ParameterName Then
                        lParameter.ParameterValue = MParameter.ParameterValue
                        Exit Sub
                    End If
                Next
            End If
            Exit Sub
        ElseIf IsNothing(powerShellScriptNameAndPath) Or String.IsNullOrEmpty(powerShellScriptNameAndPath) Or String.IsNullOrWhiteSpace(powerShellScriptNameAndPath) Or Not System.IO.File.Exists(powerShellScriptNameAndPath) Then
            Exit Sub
        End If
        Try
            Dim lStreamreader As New System.IO.StreamReader(powerShellScriptNameAndPath)
            Using (lStreamreader)
                Dim lStringBuilder = New StringBuilder
                Dim lLineRead As String = ""
                ' The loop appends once more after ReadLine returns Nothing, so a file with lines
                ' a and b becomes a, b and an empty line, each followed by CR LF.
                Do
                    lLineRead = lStreamreader.ReadLine
                    lStringBuilder.Append(lLineRead & vbCrLf)
                Loop Until lLineRead Is Nothing
                lStreamreader.Close()
                ProcessPowerShellScript(lStringBuilder.ToString, pScriptParameter)
            End Using
        Catch ex As Exception
            ' Read errors land here, as do errors thrown while the runspace is opened or the
            ' script is added. They are shown in a message box instead of reaching the caller.
            MsgBox(ex.Message)
        End Try

    End Sub
    Public Function ProcessPowerShellScript(scriptText As String, Optional pScriptParameter As Hashtable = Nothing) As String
        Dim myRunSpace As Runspaces.Runspace = Runspaces.RunspaceFactory.CreateRunspace()
        myRunSpace.Open()
        Dim myPipeline As Runspaces.Pipeline = myRunSpace.CreatePipeline()
        myPipeline.Commands.AddScript(scriptText)
        FillVariables(myPipeline, pScriptParameter)
        Try
            ' Invoke waits until the script finishes, and each returned object becomes one output
            ' line through its ToString.
            Dim myPSObjectsCollection As Collections.ObjectModel.Collection(Of PSObject) = myPipeline.Invoke
            myRunSpace.Close()
            Dim myOutput As New StringBuilder
            For Each lObject As PSObject In myPSObjectsCollection
                myOutput.AppendLine(lObject.ToString)
            Next
            Return myOutput.ToString
        Catch ex As Exception
            ' Errors while running the script are shown in full and reported as Nothing; the
            ' Finally block disposes the runspace on both paths.
            MsgBox(ex.ToString)
            Return Nothing
        Finally
            myRunSpace.Dispose()
        End Try
    End Function


#End Region

End Class
