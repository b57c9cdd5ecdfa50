' Holds the settings of one web service client (server, port, credentials, and lists of send and
' receive parameters) and expands placeholder tokens against a scanned value. Execute walks the
' given client's send parameters and passes each non-blank value, with that parameter's Offset and
' Length, through InsertDynamicValue. InsertDynamicValue resolves tokens for the scan value, the
' current time or date, and %REGEX% patterns that cut part of the scan value out.
' clsClientReceiveParameter is a name/value pair with a Show flag.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic
<Serializable()>
Public Class clsWebClient
    Inherits XmlObject(Of clsWebClient)


    Public Sub New()

    End Sub
#Region "Members"
    Private _webClientName As String
    Private _webServiceServer As String
    Private _webServicePort As String
    Private _dns As Boolean
    Private _user As String
    Private _password As String
    Private _parametersSend As New List(Of clsClientSendParameter)
    Private _parametersReceive As New List(Of clsClientReceiveParameter)
    Private _returnResult As String
#End Region

#Region "Properties"
    <DisplayName("Name")>
    Public Property WebClientName As String
        Get
            Return _webClientName
        End Get
        Set(value As String)
            _webClientName = value
        End Set
    End Property
    <DisplayName("Server")>
    Public Property WebServiceServer As String
        Get
            Return _webServiceServer
        End Get
        Set(value As String)
            _webServiceServer = value
        End Set
    End Property
    <DisplayName("Port")>
    Public Property WebServicePort As String
        Get
            Return _webServicePort
        End Get
        Set(value As String)
            _webServicePort = value
        End Set
    End Property
    Public Property DNS As Boolean
        Get
            Return _dns
        End Get
        Set(value As Boolean)
            _dns = value
        End Set
    End Property
    Public Property User As String
        Get
            Return _user
        End Get
        Set(value As String)
            _user = value
        End Set
    End Property
    Public Property Password As String
        Get
            Return _password
        End Get
        Set(value As String)
            _password = value
        End Set
    End Property
    ''' <summary>
    ''' The getter recreates the list when it was set to Nothing, so callers always get a list to
    ''' add to.
    ''' </summary>
    Public Property ParametersSend As List(Of clsClientSendParameter)
        Get
            If IsNothing(_parametersSend) Then
                _parametersSend = New List(Of clsClientSendParameter)
            End If
            Return _parametersSend
        End Get
        Set(value As List(Of clsClientSendParameter))
            _parametersSend = value
        End Set
    End Property
    Public Property ParametersReceive As List(Of clsClientReceiveParameter)
        Get
            If IsNothing(_parametersReceive) Then
                _parametersReceive = New List(Of clsClientReceiveParameter)
            End If
            Return _parametersReceive
        End Get
        Set(value As List(Of clsClientReceiveParameter))
            _parametersReceive = value
        End Set
    End Property
    ''' <summary>
    ''' Browsable(False) hides this property from a PropertyGrid while leaving it public.
    ''' </summary>
    <Browsable(False)>
    Public Property ReturnResult As String
        Get
            Return _returnResult
        End Get
        Set(value As String)
            _returnResult = value
        End Set
    End Property
#End Region

#Region "methods"
    ''' <summary>
    ''' Any exception raised while walking the parameters becomes a single failure report; otherwise
    ''' the returned list stays empty. InsertDynamicValue catches its own exceptions.
    ''' </summary>
    Public Function Execute(pScanValue As String, pWebService As clsWebClient) As List(Of ExecuteReport)
        Dim returnValue As New List(Of ExecuteReport)

        Try
            For Each item In pWebService.ParametersSend
                ' Values that are Nothing, empty or whitespace are skipped, so only real tokens or
                ' literals are expanded.
                If String.IsNullOrWhiteSpace(item.Value) Then Continue For
                InsertDynamicValue(pScanValue, item.Value, item.Offset, item.Length)
            Next
        Catch ex As Exception
            returnValue.Add(ExecuteReport.WebServiceFailureReport("WebService Error: " & ex.Message, ex))
        End Try
        Return returnValue
    End Function
    ''' <summary>
    ''' Expands each entry in place with no offset or length, so the caller's array is changed as
    ''' well as returned.
    ''' </summary>
    Private Function InsertDynamicValues(pValue As String, pToChange() As String) As String()
        For index = 0 To pToChange.Length - 1
            pToChange(index) = InsertDynamicValue(pValue, pToChange(index))
        Next
        Return pToChange
    End Function
    ''' <summary>
    ''' Returns pToChange unchanged unless it is one of the tokens below, and tokens must match
    ''' exactly, so "%VALUE% " with a trailing space stays literal. Any exception, such as a bad
    ''' pattern, a non-numeric index or a missing match, yields the fixed mask "********".
    ''' </summary>
    Private Function InsertDynamicValue(pValue As String, pToChange As String, Optional pOffset As Integer = 0, Optional pLength As Integer = 0) As String
        Dim returnValue = ""
        Try
            If pToChange = "%VALUE%" Then
                returnValue = pValue
            ElseIf pToChange = "%TIME%" Then
                returnValue = Now.ToString("HH:mm:ss")
            ElseIf pToChange = "%DATE%" Then
                returnValue = Now.ToString("dd.MM.yyyy")
            ElseIf pToChange = "%SDATE%" Then
                returnValue = Now.ToString("yyyyMMdd")
            ElseIf pToChange.Length < 7 Then
                returnValue = pToChange
            ElseIf pToChange.Substring(0, 7) = "%REGEX%" Then
                Dim regexPattern = pToChange.Substring(7, pToChange.Length - 7)
                ' Offset and length are used only when the length is positive, the offset is
                ' non-negative and the window fits in pValue; otherwise the whole value is
                ' searched. Example: pValue "AB123CD456" with pattern \d+, offset 5 and length 5
                ' searches "CD456" and returns "456".
                If pLength <= 0 Or pOffset < 0 Or pValue.Length < pOffset + pLength Then
                    returnValue = Regex.Match(pValue, regexPattern).Value
                Else
                    ' position point after offset
                    Dim regempty As New Regex(regexPattern)
                    returnValue = regempty.Match(pValue, pOffset, pLength).Value
                End If
            ElseIf pToChange.Substring(0, 7) = "%REGEX:" Then
                ' The form is %REGEX:n%pattern, where n picks the zero-based match. Example:
                ' "%REGEX:1%\d+" gives regexStart 1, regexIndex 1 and pattern "\d+". On
                ' "AB123CD456" the matches are 123 and 456, so 456 is returned.
                Dim regexStart = pToChange.Substring(7, pToChange.Length - 7).IndexOf("%")
                Dim regexIndex = CInt(pToChange.Substring(7, regexStart))
                Dim regexPattern = pToChange.Substring(8 + regexStart, pToChange.Length - (8 + regexStart))
                Dim matches As MatchCollection
                If pLength <= 0 Or pOffset < 0 Or pValue.Length < pOffset + pLength Then
                    ' ignore offset and length get the result from whole pValue
                    matches = Regex.Matches(pValue, regexPattern)
                Else
                    ' Cutting pValue at offset plus length and starting Matches at offset keeps
                    ' every match inside the window, so the index counts only matches within it.
                    pValue = pValue.Remove(pOffset + pLength)
                    Dim regempty As New Regex(regexPattern)
                    matches = regempty.Matches(pValue, pOffset)
                End If
                returnValue = matches(regexIndex).Value
            Else
                ' A string of seven or more characters without a regex prefix passes through as a
                ' literal.
                returnValue = pToChange
            End If
        Catch ex As Exception
            returnValue = "********"
        End Try
        Return returnValue
    End Function

#End Region

End Class
<Serializable()>
Public Class clsClientReceiveParameter
    Inherits XmlObject(Of clsClientReceiveParameter)

    Private _name As String
    Private _value As String
    Private _show As Boolean

    ''' <summary>
    ''' Starts with empty strings and Show set to False, so a new entry never holds Nothing in Name
    ''' or Value.
    ''' </summary>
    Public Sub New()
        Name = String.Empty
        Value = String.Empty
        Me.Show = False
    End Sub
    ''' <summary>
    ''' Parametername in SOAP 
    ''' </summary>
    Public Property Name As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property
    Public Property Value As String
        Get
            Return _value
        End Get
        Set(value As String)
            _value = value
        End Set
    End Property
    Public Property Show As Boolean
        Get
            Return _show
        End Get
        Set(value As Boolean)
            _show = value
        End Set
    End Property
End Class
