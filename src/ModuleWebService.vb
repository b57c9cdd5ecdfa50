' Builds XML reply documents from server send parameters, and declares the event argument types,
' delegates and listener interface for a barcode-driven server. CreateXmlDocumentFromString stands
' on its own. The listener contract only declares events plus Start, Stop, SendString and
' AddAnfrage, so each implementation supplies its own socket handling.
Imports System.Xml
Imports System.Net.Sockets

Module ModuleWebService
    Public Function CreateXmlDocumentFromString(pParameters As List(Of clsServerSendParameter), pResult As String) As XmlDocument
        Dim xmlString As String = "<?xml version=""1.0"" encoding=""utf-8""?><Document></Document>"
        Dim xmlDocument As XmlDocument = New XmlDocument
        xmlDocument.LoadXml(xmlString)
        For Each item As clsServerSendParameter In pParameters
            ' Only parameters that are active and whose Result equals pResult become elements, so
            ' one parameter list can hold several reply variants. If none match, the result is
            ' just an empty Document root.
            If item.Active And item.Result = pResult Then
                ' Create new element.
                Dim element As XmlElement = xmlDocument.CreateElement(item.Name)
                element.InnerText = item.Value
                xmlDocument.DocumentElement.AppendChild(element)
            End If
        Next
        Return xmlDocument
    End Function

#Region "webserver"
    Public Class BarcodeEventArgs
        Inherits EventArgs

        Public Barcode As String

        Public Sub New(ByVal pBarcode As String)
            Barcode = pBarcode
        End Sub
    End Class


    Public Class AnfrageEventArgs
        Inherits EventArgs

        Public AnfrageSteller As Object
        Public Anfrage As String

        Public Sub New(ByVal pAnfrageSteller As Object, ByVal pAnfrage As String)
            AnfrageSteller = pAnfrageSteller
            Anfrage = pAnfrage
        End Sub
    End Class

    Public Delegate Sub AnfrageEvent(ByVal sender As Object, ByVal e As AnfrageEventArgs)
    ''' <summary>
    ''' Passes the Socket alongside the barcode, whereas AnfrageEvent carries the requester only as
    ''' an Object.
    ''' </summary>
    Public Delegate Sub BarcodeEvent(ByVal sender As Object, ByVal e As BarcodeEventArgs, socket As Socket)

    Public Interface IDataListener

        Event BarcodeScanned As BarcodeEvent
        Event OnAnfrage As AnfrageEvent

        Function Start() As Boolean
        Sub [Stop]()
        Sub SendString(ByVal pZiel As Object, ByVal pText As String)
        Sub AddAnfrage(ByVal pAnfrageText As String)

    End Interface
#End Region
End Module
