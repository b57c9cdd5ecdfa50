Imports System.Security.Cryptography
Imports System.Xml.Serialization
''' <summary>
''' Holds one named string value with an active flag and a result string, and keeps no logic beyond
''' storing fields; it is marked Serializable and derives from XmlObject typed on itself.
''' </summary>
<Serializable()>
Public Class clsServerSendParameter
    Inherits XmlObject(Of clsServerSendParameter)

    ''' <summary>
    ''' Backing fields for the public properties below; the constructor assigns each one through its
    ''' property rather than directly.
    ''' </summary>
    Private _result As String
    Private _name As String
    Private _value As String
    Private _active As Boolean

    ''' <summary>
    ''' Strings start empty instead of Nothing, so every field is serialized. A new send parameter
    ''' starts inactive until Active is set.
    ''' </summary>
    Public Sub New()
        Result = String.Empty
        Name = String.Empty
        Value = String.Empty
        Active = False
    End Sub

    ''' <summary>
    ''' Result is only stored and returned; apart from the constructor's empty default, nothing in
    ''' this class sets it.
    ''' </summary>
    Public Property Result As String
        Get
            Return _result
        End Get
        Set(ByVal value As String)
            _result = value
        End Set
    End Property

    Public Property Name As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    Public Property Value As String
        Get
            Return _value
        End Get
        Set(ByVal value As String)
            _value = value
        End Set
    End Property

    ''' <summary>
    ''' Active is a plain flag with no tie to Name or Value, so an inactive parameter still keeps
    ''' its values.
    ''' </summary>
    Public Property Active As Boolean
        Get
            Return _active
        End Get
        Set(ByVal value As Boolean)
            _active = value
        End Set
    End Property

End Class
