''' <summary>
''' A value a web client sends; Offset and Length cut the value after its placeholders are filled.
''' </summary>
<Serializable()>
Public Class clsClientSendParameter
    Inherits XmlObject(Of clsClientSendParameter)
    Public Property Name As String = ""
    Public Property Value As String = ""
    Public Property Offset As Integer
    Public Property Length As Integer
End Class
