' Describes a trigger by type, dynpro and program, and links it to PowerShell scripts and
' parameters that are saved only as GUID lists. The live clsScript and clsParameter lists are
' XmlIgnore. ConvertPowershellScripts and ConvertParameters must run before saving to rewrite the
' GUID lists from them, and AssociatePowershellScriptGuids and AssociateParameterGuids must run
' after loading to reload the objects through XmlObject(Of T).Load. Two read-only properties join
' the linked names into comma-separated display text.
Imports System.Text

Public Class clsTrigger
    Inherits XmlObject(Of clsTrigger)

#Region "Class Members"

    Private _triggerName As String
    Private _triggerType As TriggerTypes
    Private _triggerDynpro As String
    Private _triggerProgram As String
    Private _powershellScriptGuids As New List(Of Guid)
    Private _powershellScripts As New List(Of clsScript)
    Private _parameterGuids As New List(Of Guid)
    Private _parameters As New List(Of clsParameter)

#End Region

#Region "Class Properties"

    <ComponentModel.DisplayName("Trigger Name")>
    Public Property TriggerName() As String
        Get
            Return _triggerName
        End Get
        Set(ByVal value As String)
            _triggerName = value
        End Set
    End Property

    <ComponentModel.Browsable(False)>
    Public Property TriggerType() As TriggerTypes
        Get
            Return _triggerType
        End Get
        Set(ByVal value As TriggerTypes)
            _triggerType = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike TriggerType, this display form carries no XmlIgnore, so it is written to XML too and
    ''' passed through the setter on load. Enum.TryParse needs the exact member name, so Error_ must
    ''' include the underscore; an unparsable value leaves the type unchanged.
    ''' </summary>
    <ComponentModel.DisplayName("Trigger Type")>
    Public Property TriggerTypeString() As String
        Get
            Return _triggerType.ToString
        End Get
        Set(ByVal value As String)
            Dim lTriggerType As TriggerTypes
            If [Enum].TryParse(Of TriggerTypes)(value, lTriggerType) Then
                _triggerType = lTriggerType
            End If
        End Set
    End Property

    <ComponentModel.DisplayName("Dynpro")>
    Public Property TriggerDynpro() As String
        Get
            Return _triggerDynpro
        End Get
        Set(ByVal value As String)
            _triggerDynpro = value
        End Set
    End Property

    <ComponentModel.DisplayName("Program")>
    Public Property TriggerProgram() As String
        Get
            Return _triggerProgram
        End Get
        Set(ByVal value As String)
            _triggerProgram = value
        End Set
    End Property


    ''' <summary>
    ''' Saved as a PowerShellScripts element with one GUID element per script; this list, not
    ''' PowershellScripts, is what persists.
    ''' </summary>
    <Xml.Serialization.XmlArray("PowerShellScripts")>
    <Xml.Serialization.XmlArrayItem("GUID")>
    Public Property PowershellGuids() As List(Of Guid)
        Get
            Return _powershellScriptGuids
        End Get
        Set(ByVal value As List(Of Guid))
            _powershellScriptGuids = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds PowershellScripts from the stored GUIDs in order, dropping any GUID for which Load
    ''' returns Nothing. Load is called twice per kept GUID, once for the test and once for the
    ''' object added. The list is replaced, so scripts added before this call are discarded.
    ''' </summary>
    Public Sub AssociatePowershellScriptGuids()
        Dim lPowershell As New List(Of clsScript)
        For index = 0 To _powershellScriptGuids.Count - 1
            If Not IsNothing(XmlObject(Of clsScript).Load(_powershellScriptGuids(index))) Then
                lPowershell.Add(XmlObject(Of clsScript).Load(_powershellScriptGuids(index)))
            End If
        Next
        _powershellScripts = lPowershell
    End Sub

    ''' <summary>
    ''' Rewrites the GUID list from PowershellScripts, skipping Nothing entries; a script removed
    ''' from the live list leaves the saved GUIDs only after this runs.
    ''' </summary>
    Public Sub ConvertPowershellScripts()
        _powershellScriptGuids.Clear()
        For index = 0 To PowershellScripts.Count - 1
            If Not IsNothing(PowershellScripts(index)) Then
                _powershellScriptGuids.Add(PowershellScripts(index).GUID)
            End If
        Next
    End Sub

    <Xml.Serialization.XmlIgnore()>
    Public Property PowershellScripts() As List(Of clsScript)
        Get
            ' Recreates the list if it was set to Nothing, so callers can count and index it
            ' without a null check.
            If IsNothing(_powershellScripts) Then
                _powershellScripts = New List(Of clsScript)
            End If
            Return _powershellScripts
        End Get
        Set(ByVal value As List(Of clsScript))
            _powershellScripts = value
        End Set
    End Property

    ''' <summary>
    ''' Default indexer over PowershellScripts, so trigger(0) is the first script; an index outside
    ''' 0 to Count-1 throws ArgumentOutOfRangeException from the list.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()>
    Default Public Property PowershellScript(pIndex As Integer) As clsScript
        Get
            Return PowershellScripts(pIndex)
        End Get
        Set(ByVal value As clsScript)
            PowershellScripts(pIndex) = value
        End Set
    End Property

    <ComponentModel.Browsable(False)>
    Public ReadOnly Property PowershellScriptString() As String
        Get
            Dim lBuilder As New StringBuilder
            For index = 0 To PowershellScripts.Count - 1
                If Not IsNothing(PowershellScripts(index)) Then
                    lBuilder.Append($"{PowershellScripts(index).PowerShellScriptName}, ")
                End If
            Next
            Dim lStr As String = lBuilder.ToString

            ' Removes the trailing comma and space: scripts A and B give "A, B, ", which becomes
            ' "A, B". With no named scripts the text stays empty.
            If lStr.Length >= 2 Then
                lStr = lStr.Substring(0, lStr.Length - 2)
            End If
            Return lStr
        End Get
    End Property

    <Xml.Serialization.XmlArray("Parameters")>
    <Xml.Serialization.XmlArrayItem("GUID")>
    Public Property ParameterGUIDs() As List(Of Guid)
        Get
            Return _parameterGuids
        End Get
        Set(ByVal value As List(Of Guid))
            _parameterGuids = value
        End Set
    End Property

    ''' <summary>
    ''' Works like AssociatePowershellScriptGuids, but for parameters: GUIDs that Load cannot
    ''' resolve are dropped and the list is replaced.
    ''' </summary>
    Public Sub AssociateParameterGuids()
        Dim lParameter As New List(Of clsParameter)
        For index = 0 To _parameterGuids.Count - 1
            If Not IsNothing(XmlObject(Of clsParameter).Load(_parameterGuids(index))) Then
                lParameter.Add(XmlObject(Of clsParameter).Load(_parameterGuids(index)))
            End If
        Next
        _parameters = lParameter
    End Sub

    ''' <summary>
    ''' Counterpart of ConvertPowershellScripts for parameters; it must run before saving so removed
    ''' or added parameters reach the XML.
    ''' </summary>
    Public Sub ConvertParameters()
        _parameterGuids.Clear()
        For index = 0 To Parameters.Count - 1
            If Not IsNothing(Parameters(index)) Then
                _parameterGuids.Add(Parameters(index).GUID)
            End If
        Next
    End Sub

    <Xml.Serialization.XmlIgnore()>
    Public Property Parameters() As List(Of clsParameter)
        Get
            If IsNothing(_parameters) Then
                _parameters = New List(Of clsParameter)
            End If
            Return _parameters
        End Get
        Set(ByVal value As List(Of clsParameter))
            _parameters = value
        End Set
    End Property

    Public Property Parameter(pIndex As Integer) As clsParameter
        Get
            Return Parameters(pIndex)
        End Get
        Set(ByVal value As clsParameter)
            Parameters(pIndex) = value
        End Set
    End Property

    <ComponentModel.DisplayName("Parameters")>
    Public ReadOnly Property ParameterString() As String
        Get
            Dim lBuilder As New StringBuilder
            For index = 0 To Parameters.Count - 1
                If Not IsNothing(Parameters(index)) Then
                    lBuilder.Append($"{Parameters(index).ParameterName}, ")
                End If
            Next
            Dim lStr As String = lBuilder.ToString

            ' Uses the same trimming as PowershellScriptString; this text is shown in the property
            ' grid under the name Parameters.
            If lStr.Length >= 2 Then
                lStr = lStr.Substring(0, lStr.Length - 2)
            End If
            Return lStr
        End Get
    End Property

#End Region

#Region "Class Methods"
#Region "Serialization"

#End Region

#Region "Classes"

#End Region

#Region "Enums"
    ''' <summary>
    ''' Error_ is the member name, so it is also the exact text TriggerTypeString writes and
    ''' accepts.
    ''' </summary>
    Public Enum TriggerTypes
        Success
        Error_
        Alarm
        Information
        Warning
        Blank
    End Enum
#End Region

#End Region


End Class
