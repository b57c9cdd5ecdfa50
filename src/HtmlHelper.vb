' Reads attribute and text values from MSHTML elements, turning missing or failing reads into
' empty strings, and finds page elements that correspond to a configured clsControlElement.
' FindMatchingElements tries several searches in turn. It first looks up the id in the main
' document, then looks it up in each iframe document, then scans table cells in those frames.
' Last, it filters the main document by name, type, class and inner text using the Get helpers.
' getXPathElement walks a slash-separated path over child nodes recursively.
Imports mshtml

Module HtmlHelper
    ''' <summary>
    ''' Prefers the value attribute and falls back to innerText, so inputs yield their entered value
    ''' and other elements their text; it never returns Nothing.
    ''' </summary>
    Public Function GetElementValue(pElement As IHTMLElement) As String
        Dim sReturnValue As String = Nothing
        ' Any exception from reading or converting the attribute is swallowed, so the innerText
        ' fallback still runs.
        Try
            sReturnValue = pElement.getAttribute("value")
            If Not String.IsNullOrEmpty(sReturnValue) Then
                Return sReturnValue
            End If
        Catch ex As Exception
        End Try
        sReturnValue = pElement.innerText
        If Not String.IsNullOrEmpty(sReturnValue) Then
            Return sReturnValue
        End If
        Return ""
    End Function

    Public Function GetElementType(pElement As IHTMLElement) As String
        Try
            ' getAttribute returns an Object; an attribute that cannot be read or turned into a
            ' string ends in the Catch and yields "".
            Dim sValue As Object = pElement.getAttribute("type")
            If Not String.IsNullOrEmpty(sValue) Then
                Return sValue
            End If
            Return ""
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Public Function GetElementName(pElement As IHTMLElement) As String
        Try
            Dim sValue As Object = pElement.getAttribute("name")
            If Not String.IsNullOrEmpty(sValue) Then
                Return sValue
            End If
            Return ""
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Turning Nothing into "" here and in GetElementInnerText lets the fallback filter in
    ''' FindMatchingElements compare plain strings for elements with no class or text.
    ''' </summary>
    Public Function GetElementClass(pElement As IHTMLElement) As String
        If Not String.IsNullOrEmpty(pElement.className) Then
            Return pElement.className
        Else
            Return ""
        End If
    End Function

    Public Function GetElementInnerText(pElement As IHTMLElement) As String
        If Not String.IsNullOrEmpty(pElement.innerText) Then
            Return pElement.innerText
        Else
            Return ""
        End If
    End Function

    Public Function FindMatchingElements(doc As HTMLDocument, controlElement As clsControlElement) As List(Of IHTMLElement)
        Dim matchingElements As New List(Of IHTMLElement)
        Dim allElements As IHTMLElement
        If Not String.IsNullOrEmpty(controlElement.ID) Then
            allElements = doc.getElementById(controlElement.ID)
            If Not IsNothing(allElements) Then
                matchingElements.Add(allElements)
                Return matchingElements
            End If
        End If
        ' Iframes are searched even when ID is empty. Each frame's document is reached through
        ' IHTMLFrameBase2.contentWindow, and a failure for one frame is swallowed so the next
        ' frame is still tried.
        Dim frames = doc.getElementsByTagName("iframe")
        For Each frame As IHTMLElement In frames
            Try
                Dim htmlDoc = CType(DirectCast(frame, IHTMLFrameBase2).contentWindow.document, DispHTMLDocument)
                allElements = htmlDoc.getElementById(controlElement.ID)
                If Not IsNothing(allElements) Then
                    matchingElements.Add(allElements)
                    Return matchingElements
                End If
                ' If getElementById misses it, a child of any TD whose id equals the configured ID
                ' is returned.
                For Each element As IHTMLElement In htmlDoc.all
                    If element.tagName = "TD" Then
                        If Not IsNothing(element.children) Then
                            For Each childElement As IHTMLElement In element.children
                                If Not String.IsNullOrEmpty(childElement.id) AndAlso childElement.id = controlElement.ID Then
                                    matchingElements.Add(childElement)
                                    Return matchingElements
                                End If
                            Next
                        End If
                    End If
                Next
            Catch ex As Exception
            End Try
        Next
        If matchingElements.Count > 0 Then
            Return matchingElements
        Else
            ' The fallback runs only on the main document, not on frames. It keeps every element
            ' whose name, type, class and inner text all equal the configured values, so it can
            ' return several elements or an empty list.
            Return doc.all.OfType(Of IHTMLElement)().Where(Function(n) (Not IsNothing(n)) AndAlso
                                                           GetElementName(n) = controlElement.Name AndAlso
                                                           GetElementType(n) = controlElement.Type AndAlso
                                                           GetElementClass(n) = controlElement.Class_ AndAlso
                                                           GetElementInnerText(n) = controlElement.InnerText).ToList()
        End If
    End Function

    ''' <summary>
    ''' Resolves a path such as "/div[3]/span" from objElement. The first segment picks the nth
    ''' matching child (1-based, default 1), compared by node name without regard to case, and the
    ''' rest is resolved recursively from that child. Returns Nothing when a segment has no match;
    ''' only the nth match is followed, with no backtracking.
    ''' </summary>
    Function getXPathElement(ByVal sXPath As String,
                             ByVal objElement As mshtml.HTMLBaseElement) As _
                             mshtml.HTMLBaseElement
        Dim objElementToReturn As mshtml.HTMLBaseElement
        Dim iX As Long
        Dim arrTemp() As String
        Dim sRegExPattern As String
        Dim sXPathTemp As String
        Dim sPart As String
        Dim lIndex As Long
        'Split the XPath string by / and get a next portion
        arrTemp = Split(sXPath, "/")
        sPart = arrTemp(1)
        'Does the part has an index, to filter the search by.
        If InStr(sPart, "[") > 0 Then
            arrTemp = Split(sPart, "[")
            sRegExPattern = arrTemp(0)
            ' The text between "[" and the trailing "]" is the index, so "div[3]" gives pattern
            ' "div" and lIndex 3.
            lIndex = Left(arrTemp(1), Len(arrTemp(1)) - 1)
        Else
            sRegExPattern = sPart
            lIndex = 1
        End If
        'Get a trimmed XPath string for our next iteration
        sXPathTemp = Right(sXPath, Len(sXPath) - (Len(sPart) + 1))
        objElementToReturn = Nothing
        'loop through the child node collection
        For iX = 0 To objElement.childNodes.Length - 1
            If UCase(objElement.childNodes.Item(iX).nodeName) =
               UCase(sRegExPattern) Then
                If lIndex = 1 Then
                    If sXPathTemp = "" Then
                        objElementToReturn = objElement.childNodes.Item(iX)
                    Else
                        objElementToReturn = getXPathElement(sXPathTemp,
                                                             objElement.childNodes.Item(iX))
                    End If
                End If
                ' Counting down on every match means only the nth one sees lIndex = 1; later
                ' matches push it to zero or below and leave the result unchanged.
                lIndex = lIndex - 1
            End If
        Next
        getXPathElement = objElementToReturn
    End Function

    Private Sub cmdGetQuote_Click()
        Dim IE As New SHDocVw.InternetExplorer
        Dim sUrl As String
        sUrl = "http://www.marketwatch.com/quotes/aeg"
        IE.Visible = True
        IE.Navigate(sUrl)
        getXPathElement("/html/body/form/div/div/div[6]/div[3]/div[3]/div/h2/span[2]/span",
                        IE.Document)
        IE = Nothing
    End Sub
End Module
