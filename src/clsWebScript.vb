' Describes a web script as serializable settings: a name, a source, spreadsheet and column names,
' a default address, two timing integers and two lists of control elements. Execute walks the
' command list of the script passed to it. Each Set_ command with a non-blank value has that value
' run through InsertDynamicValue, which resolves placeholder tokens against the scanned value. An
' exception during the walk becomes a single failure report, so an empty returned list means the
' walk finished.
Imports System.ComponentModel

<Serializable()>
Public Class clsWebScript
    Inherits XmlObject(Of clsWebScript)
    <DisplayName("WebScript Name")>
    Public Property WebScriptName As String
        Get
            Return _webScript
        End Get
        Set(ByVal Value As String)
            _webScript = Value
        End Set
    End Property
    <Browsable(False)>
    Public Property RAUS_HasSourse As Boolean
        Get
            Return _XXXhasSource
        End Get
        Set(ByVal Value As Boolean)
            _XXXhasSource = Value
        End Set
    End Property
    Public Property Source As String
        Get
            Return _sourse
        End Get
        Set(ByVal Value As String)
            _sourse = Value
        End Set
    End Property
    Public Property SpreadSheet As String
        Get
            Return _spreadSheet
        End Get
        Set(ByVal Value As String)
            _spreadSheet = Value
        End Set
    End Property
    Public Property ColumnName As List(Of String)
        Get
            Return _columnName
        End Get
        Set(ByVal Value As List(Of String))
            _columnName = Value
        End Set
    End Property
    Public Property DefaultUrl As String
        Get
            Return _defaultUrl
        End Get
        Set(ByVal Value As String)
            _defaultUrl = Value
        End Set
    End Property
    Public Property TimeLapse As Integer
        Get
            Return _timeLapse
        End Get
        Set(ByVal Value As Integer)
            _timeLapse = Value
        End Set
    End Property
    Public Property Timeout As Integer
        Get
            Return _timeout
        End Get
        Set(ByVal Value As Integer)
            _timeout = Value
        End Set
    End Property
#Region "Bereich WebBrowser"
    ''' <summary>
    ''' Both list properties create a new empty list when read after being set to Nothing, so
    ''' readers never get Nothing back.
    ''' </summary>
    Public Property Commands As List(Of clsControlElement)
        Get
            If IsNothing(_commands) Then
                _commands = New List(Of clsControlElement)
            End If
            Return _commands
        End Get
        Set(ByVal Value As List(Of clsControlElement))
            _commands = Value
        End Set
    End Property

    Public Property ControlElements As List(Of clsControlElement)
        Get
            If IsNothing(_controlElements) Then
                _controlElements = New List(Of clsControlElement)
            End If
            Return _controlElements
        End Get
        Set(ByVal Value As List(Of clsControlElement))
            _controlElements = Value
        End Set
    End Property
#End Region
    Private _webScript As String
    Private _XXXhasSource As Boolean
    Private _sourse As String
    Private _spreadSheet As String
    Private _columnName As List(Of String)
    Private _defaultUrl As String = "http://www.scanportal.example/index.php?lang=de"
    Private _timeLapse As Integer = 50
    Private _timeout As Integer = 12
    Private _controlElements As List(Of clsControlElement) = New List(Of clsControlElement)
    Private _commands As List(Of clsControlElement) = New List(Of clsControlElement)

    Function Execute(pScanValue As String, pWebScript As clsWebScript) As List(Of ExecuteReport)
        Dim lExecuteReports As New List(Of ExecuteReport)
        Try


            For Each lWebCommand As clsControlElement In pWebScript.Commands
                If Not String.IsNullOrWhiteSpace(lWebCommand.Value) Then
                    If lWebCommand.Action = clsControlElement.EnumAction.Set_ Then
                        InsertDynamicValue(pScanValue, lWebCommand.Value, lWebCommand.Offset, lWebCommand.Length)
                    End If
                End If
            Next
        Catch ex As Exception
            lExecuteReports.Add(ExecuteReport.WebScriptFailureReport("WebScript Error: " & ex.Message, ex))
        End Try

        Return lExecuteReports
    End Function

    ''' <summary>
    ''' Writes the resolved values back into the caller's array, because lReturnList refers to that
    ''' same array. Offset and length stay at zero, so regex tokens search the whole value.
    ''' </summary>
    Private Function InsertDynamicValues(pValue As String, pToChange As String()) As String()
        Dim lReturnList As String() = pToChange
        For i As Integer = 0 To lReturnList.Length - 1
            lReturnList(i) = InsertDynamicValue(pValue, lReturnList(i))
        Next
        Return lReturnList
    End Function

    ''' <summary>
    ''' Fixed tokens must match exactly. Shorter text that is none of them is returned unchanged,
    ''' which also guards the seven-character Substring calls below. Any exception, including a
    ''' Nothing value, a match index past the end or a bad pattern, yields eight asterisks.
    ''' </summary>
    Private Function InsertDynamicValue(pValue As String, pToChange As String, Optional pOffset As Integer = 0, Optional pLength As Integer = 0) As String
        Try
            If pToChange = "%VALUE%" Then
                Return pValue
            ElseIf pToChange = "%TIME%" Then
                ' The date tokens use fixed formats; %SDATE% gives an eight-digit year, month, day
                ' form with no separators.
                Return Now.ToString("HH:mm:ss")
            ElseIf pToChange = "%DATE%" Then
                Return Now.ToString("dd.MM.yyyy")
            ElseIf pToChange = "%SDATE%" Then
                Return Now.ToString("yyyyMMdd")
            ElseIf pToChange.Length < 7 Then
                Return pToChange
            ElseIf pToChange.Substring(0, 7) = "%REGEX%" Then
                Dim pPattern As String = pToChange.Substring(7, pToChange.Length - 7)
                ' A missing or out-of-range window searches the whole value. For \d+ on AB1234CD
                ' with length 0 the result is 1234; with offset 2 and length 3 only 123 is
                ' searched and returned.
                If pLength <= 0 Or pOffset < 0 Or pValue.Length < pOffset + pLength Then
                    Return System.Text.RegularExpressions.Regex.Match(pValue, pPattern).Value
                Else
                    Dim lRegex As New System.Text.RegularExpressions.Regex(pPattern)
                    Return lRegex.Match(pValue, pOffset, pLength).Value
                End If
            ElseIf pToChange.Substring(0, 7) = "%REGEX:" Then
                Dim lMode As Integer
                ' The digits between %REGEX: and the next percent sign choose which match to
                ' return, counted from 0, and the pattern starts right after that percent sign.
                ' For %REGEX:1%\d+ on A12B345 the mode is 1, the matches are 12 and 345, and the
                ' result is 345.
                Dim lIndex As Integer = pToChange.Substring(7, pToChange.Length - 7).IndexOf("%")
                lMode = CInt(pToChange.Substring(7, lIndex))
                Dim pPattern As String = pToChange.Substring(8 + lIndex, pToChange.Length - (8 + lIndex))
                Dim lMatches As System.Text.RegularExpressions.MatchCollection
                If pLength <= 0 Or pOffset < 0 Or pValue.Length < pOffset + pLength Then
                    lMatches = System.Text.RegularExpressions.Regex.Matches(pValue, pPattern)
                Else
                    ' The value is cut after the window's end and matching starts at the offset,
                    ' so offset 1 and length 5 on A12B345 search A12B3 from index 1 and find 12
                    ' and 3.
                    pValue = pValue.Remove(pOffset + pLength)
                    Dim lRegex As New System.Text.RegularExpressions.Regex(pPattern)
                    lMatches = lRegex.Matches(pValue, pOffset)
                End If
                Return lMatches.Item(lMode).Value
            End If
            ' Text that starts like neither regex token is returned as it is.
            Return pToChange
        Catch ex As Exception
            Return "********"
        End Try
    End Function
End Class
