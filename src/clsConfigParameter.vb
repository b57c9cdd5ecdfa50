''' <summary>
''' Holds one configuration entry as a pair of strings, a name and a value. The DisplayName
''' attributes give the two properties readable captions in property editors. It inherits XmlObject
''' typed on itself, so whatever that base provides applies to this type. Both values stay Nothing
''' until they are assigned.
''' </summary>
Public Class clsConfigParameter
    Inherits XmlObject(Of clsConfigParameter)
    Private _configParameterName As String
    Private _configParameterValue As String

    Public Sub New()

        End Sub
    <System.ComponentModel.DisplayName("Config Parameter Name")>
    Public Property ParameterName() As String
        Get
            Return _configParameterName
        End Get
        Set(ByVal value As String)
            _configParameterName = value
        End Set
    End Property

    <System.ComponentModel.DisplayName("Config Parameter Value")>
    Public Property ParameterValue() As String
        Get
            Return _configParameterValue
        End Get
        Set(ByVal value As String)
            _configParameterValue = value
        End Set
    End Property
End Class
