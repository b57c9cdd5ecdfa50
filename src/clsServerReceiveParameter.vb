' Holds one named string value with an integer offset and length, and gets its XML persistence
' from the XmlObject base it inherits; the properties only store and return their backing fields,
' with no checks on range or sign.
Imports System.Security.Cryptography
Imports System.Xml.Serialization
<Serializable()>
Public Class clsServerReceiveParameter
    Inherits XmlObject(Of clsServerReceiveParameter)

    Private _name As String
    Private _value As String
    Private _offset As Integer
    Private _length As Integer

    ''' <summary>
    ''' Starts both strings as empty rather than Nothing, so reading Name or Value on a new instance
    ''' never yields Nothing.
    ''' </summary>
    Public Sub New()
        Name = String.Empty
        Value = String.Empty
        Offset = 0
        Length = 0
    End Sub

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

    Public Property Offset As Integer
        Get
            Return _offset
        End Get
        Set(ByVal value As Integer)
            _offset = value
        End Set
    End Property

    Public Property Length As Integer
        Get
            Return _length
        End Get
        Set(ByVal value As Integer)
            _length = value
        End Set
    End Property

End Class
