' Stand-in for mshtml, Internet Explorer's DOM (a COM library of Windows). Mono's WebBrowser never
' hands out a document, so nothing here is filled: it holds the types and members ScanTX names so
' that the web-script code compiles and runs as far as Mono lets it.
Namespace mshtml
    Public Interface IHTMLElement
        Function getAttribute(strAttributeName As String, Optional lFlags As Integer = 0) As Object
        Sub setAttribute(strAttributeName As String, AttributeValue As Object, Optional lFlags As Integer = 1)
        Sub click()
        Property innerText As String
        Property className As String
        Property id As String
        ReadOnly Property tagName As String
        ReadOnly Property children As Object
    End Interface

    Public Interface IHTMLWindow2
        ReadOnly Property document As HTMLDocument
    End Interface

    Public Interface FramesCollection
        ReadOnly Property length As Integer
        Function item(ByRef pvarIndex As Object) As Object
    End Interface

    Public Interface HTMLDocument
        Function getElementById(v As String) As IHTMLElement
        Function getElementsByTagName(v As String) As Object
        ReadOnly Property all As Object
        ReadOnly Property forms As Object
        ReadOnly Property activeElement As IHTMLElement
        ReadOnly Property frames As FramesCollection
    End Interface

    Public Interface DispHTMLDocument
        Inherits HTMLDocument
    End Interface

    Public Interface HTMLFormElement
        Inherits IHTMLElement
        Sub submit()
    End Interface

    Public Interface IHTMLFrameBase2
        ReadOnly Property contentWindow As IHTMLWindow2
    End Interface

    Public Interface HTMLBaseElement
        Inherits IHTMLElement
        ReadOnly Property childNodes As Object
    End Interface
End Namespace

Namespace SHDocVw
    Public Class InternetExplorer
        Public Property Visible As Boolean
        Public ReadOnly Property Document As Object
        Public Sub Navigate(URL As String)
            Throw New PlatformNotSupportedException("Internet Explorer is not available.")
        End Sub
    End Class
End Namespace
