' Holds one named parameter as a plain data object: a kind (Dynpro or Memory), the SAP program,
' dynpro and field it refers to, and a value. The DisplayName attributes supply the captions a
' property grid shows. ParameterValue is marked not browsable, so it stays out of such a grid and
' is set only from code; clsScript copies that value into a parameter whose name matches.
Imports System.ComponentModel

Public Class clsParameter
    Inherits XmlObject(Of clsParameter)
    Public Enum ParameterTypes
        Dynpro
        Memory
    End Enum
    Private _parameterName As String
    Private _parameterType As ParameterTypes
    Private _parameterProgram As String
    Private _parameterDynpro As String
    Private _parameterField As String
    Private _parameterValue As String

    <DisplayName("Parameter Name")>
    Public Property ParameterName As String
        Get
            Return _parameterName
        End Get
        Set(ByVal Value As String)
            _parameterName = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the name, so anything that converts the parameter to text shows it by name; while no
    ''' name is set this returns Nothing.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return _parameterName
    End Function

    <DisplayName("Parameter Type")>
    Public Property ParameterType As ParameterTypes
        Get
            Return _parameterType
        End Get
        Set(ByVal Value As ParameterTypes)
            _parameterType = Value
        End Set
    End Property

    <DisplayName("SAP-Program")>
    Public Property ParameterProgram As String
        Get
            Return _parameterProgram
        End Get
        Set(ByVal Value As String)
            _parameterProgram = Value
        End Set
    End Property

    <DisplayName("Dynpro")>
    Public Property ParameterDynpro As String
        Get
            Return _parameterDynpro
        End Get
        Set(ByVal Value As String)
            _parameterDynpro = Value
        End Set
    End Property
    <DisplayName("SAP-Field")>
    Public Property Field As String
        Get
            Return _parameterField
        End Get
        Set(ByVal Value As String)
            _parameterField = Value
        End Set
    End Property
    <Browsable(False)>
    Public Property ParameterValue As String
        Get
            Return _parameterValue
        End Get
        Set(ByVal Value As String)
            _parameterValue = Value
        End Set
    End Property
End Class
