' Wraps a COM function collection so that a named remote function can be prepared and called to
' run a batch-input transaction. The callers set SapConfig, then call Add to connect and bind the
' function, then call SetParamsCALL_TRANSACTION_FROM_TABLE. That method fills the export values
' and the BDC data table, makes the call, and turns the returned message table into an
' ExecuteReport. The field values go through interpret, which passes the placeholder expansion on
' to GlobalModule.
Imports System.Text.RegularExpressions

Public Class ClassRFC

    ''' <summary>
    ''' The function object that Add returns; SetParamsCALL_TRANSACTION_FROM_TABLE uses it, so a
    ''' successful Add must come first.
    ''' </summary>
    Private msapRFC As Object
    ''' <summary>
    ''' The function collection, created once in New; Add and remove work on it.
    ''' </summary>
    Private msapRFCC As Object
    Private _sapConfig As Sap.SapConfig
    Property SapConfig() As Sap.SapConfig
        Get
            Return _sapConfig
        End Get
        Set(ByVal value As Sap.SapConfig)
            _sapConfig = value
        End Set
    End Property

    Public Event FetchInProgress(lngRecord As Long, blnCancel As Boolean)
    Public Event FetchComplete(lngRecords As Long)
    Public Event BAPIStatus(strType As String, strMessage As String)

    Public Sub New()

        msapRFCC = CreateObject("SAP.Functions")

    End Sub
    ''' <summary>
    ''' Becomes true once Add has stored a function object; nothing in this class clears it again.
    ''' </summary>
    ReadOnly Property isOK() As Boolean
        Get
            Return Not (msapRFC Is Nothing)
        End Get
    End Property

    ''' <summary>
    ''' Fails with a captured message when no configuration is set. Otherwise it connects only if
    ''' needed and then checks the connection again, because Connect may fail without throwing. On
    ''' success it hands the connection to the collection before adding the function, because the
    ''' collection needs a connection to resolve the name.
    ''' </summary>
    Function Add(strRFCName As String) As Boolean
        Try
            If IsNothing(Me._sapConfig) Then
                CaptureFormExceptionStrings.Add("SAP system not defined!")
                Return False
            End If
            If Not GetConnection(Me._sapConfig).IsConnected Then
                GetConnection(Me._sapConfig).Connect(Me._sapConfig)
            End If

            If GetConnection(Me._sapConfig).IsConnected Then
                msapRFCC.Connection = GetConnection(Me._sapConfig).Connection2
                msapRFC = msapRFCC.Add(strRFCName)
                Return True
            Else
                CaptureFormExceptionStrings.Add("SAP Login failed.")
                Return False
            End If

        Catch ex As Exception
            ' On any error the connection for this configuration is dropped, so the next Add
            ' reconnects from scratch.
            MsgBox("Error " & ex.Message.ToString)
            GetConnection(Me._sapConfig).Disconnect()
            Return False
        End Try
    End Function
    Sub remove(strRFCName As String)
        msapRFCC.Remove(strRFCName)
    End Sub

    ''' <summary>
    ''' Mode and update default to "N" and "A"; they are written unchanged to I_MODE and I_UPDATE.
    ''' </summary>
    Function SetParamsCALL_TRANSACTION_FROM_TABLE(bdc_data As clsBatchInput, XScanValue As String, parameters As List(Of clsParameter), Optional mode As String = "N", Optional update As String = "A") As ExecuteReport

        Dim T_index As Integer = 1

        ' A raised function exception is only shown to the user and does not stop the call.
        If msapRFC.Exception.ToString <> "" Then MsgBox("RFC Exception raised: " & msapRFC.Exception.ToString)
        Dim I_TCODE = msapRFC.Exports("I_TCODE")
        Dim I_MODE = msapRFC.Exports("I_MODE")
        Dim I_UPDATE = msapRFC.Exports("I_UPDATE")
        Dim T_BDCDATA = msapRFC.Tables("T_BDCDATA")
        Dim T_BDCMESSAGES = msapRFC.Tables("T_BDCMESSAGES")
        ' Clears the message rows that a previous call left behind, so only the messages from this
        ' call are read below.
        T_BDCMESSAGES.refresh
        If msapRFC.Exception.ToString <> "" Then MsgBox("RFC Exception raised: " & msapRFC.Exception.ToString)

        I_TCODE.value = bdc_data.TransactionCode
        I_MODE.value = mode
        I_UPDATE.value = update

        Dim value As String
        ' Adds one BDC row per instruction. Rows are addressed from 1, which matches the message
        ' loop further down.
        For Each loopItem As clsBatchInputInstructions In bdc_data.Instructions
            T_BDCDATA.Rows.Add
            T_BDCDATA.Rows(T_index).value("PROGRAM") = loopItem.Program
            T_BDCDATA.Rows(T_index).value("DYNPRO") = loopItem.Dynpro
            T_BDCDATA.Rows(T_index).value("DYNBEGIN") = loopItem.Dynbegin
            T_BDCDATA.Rows(T_index).value("FNAM") = loopItem.Fnam

            ' Placeholders in the field value are expanded against the scanned value and the
            ' parameters before the row is stored.
            value = interpret(loopItem.Fval, XScanValue, parameters)

            T_BDCDATA.Rows(T_index).value("FVAL") = value
            T_index = T_index + 1
        Next
        If msapRFC.Exception.ToString <> "" Then MsgBox("RFC Exception raised: " & msapRFC.Exception.ToString)
        Dim rep As ExecuteReport = Nothing
        msapRFC.Call()

        Dim MsgTyp As String
        Dim MsgID As String
        Dim MsgNR As String
        Dim MsgV1 As String
        Dim MsgV2 As String
        Dim MsgV3 As String
        Dim MsgV4 As String

        If IsNothing(T_BDCMESSAGES) = False Then
            Dim Error_type As ExecuteReport.ErrorType2
            ' An empty message table counts as success with the text "NO_MESSG". The constructor
            ' is given BatchExecuteFailure, but ErrorType is then reset to None.
            If T_BDCMESSAGES.RowCount = 0 Then
                Error_type = ExecuteReport.ErrorType2.Success
                rep = New ExecuteReport(True, ExecuteReport.ExecuteErrorType.BatchExecuteFailure, Error_type, "NO_MESSG")
                rep.[Value] = XScanValue
                rep.ErrorType = ExecuteReport.ExecuteErrorType.None
            Else
                ' A new report is built for each message, so only the report for the last row is
                ' returned.
                For index As Integer = 1 To T_BDCMESSAGES.RowCount
                    MsgTyp = T_BDCMESSAGES.Rows(index).Value("MSGTYP")
                    MsgID = T_BDCMESSAGES.Rows(index).Value("MSGID")
                    MsgNR = T_BDCMESSAGES.Rows(index).Value("MSGNR")
                    MsgV1 = T_BDCMESSAGES.Rows(index).Value("MSGV1")
                    MsgV2 = T_BDCMESSAGES.Rows(index).Value("MSGV2")
                    MsgV3 = T_BDCMESSAGES.Rows(index).Value("MSGV3")
                    MsgV4 = T_BDCMESSAGES.Rows(index).Value("MSGV4")

                    Select Case MsgTyp
                        Case "S"
                            Error_type = ExecuteReport.ErrorType2.Success
                        Case "E"
                            Error_type = ExecuteReport.ErrorType2.ErrorM
                        Case "A"
                            Error_type = ExecuteReport.ErrorType2.Alarm
                        Case "I"
                            Error_type = ExecuteReport.ErrorType2.Information
                        Case "W"
                            Error_type = ExecuteReport.ErrorType2.Warning
                        ' Any type that is not listed, including an empty one, is treated as an
                        ' error.
                        Case Else ' null, Nothing etc.
                            Error_type = ExecuteReport.ErrorType2.ErrorM
                    End Select

                    ' For example, MsgID "00", type "E" and number "344" give the code "00:E344".
                    Dim ErrCode As String = MsgID & ":" & MsgTyp & MsgNR.ToString
                    Dim ErrDetails As String = MsgV1 & "/" & MsgV2 & "/" & MsgV3 & "/" & MsgV4
                    Dim success As Boolean = False
                    If MsgTyp = "S" Then
                        success = True
                    ElseIf MsgTyp = "I" Then
                        success = True
                    ElseIf MsgTyp = "W" Then
                        success = True
                    Else
                        ' For type E and unknown types, the message variables are replaced by a
                        ' generic text; type A keeps them.
                        If Error_type.ToString = "ErrorM" Then
                            ErrDetails = "A BatchInput Error occurred."
                        End If
                    End If

                    rep = New ExecuteReport(success, ExecuteReport.ExecuteErrorType.BatchExecuteFailure, Error_type, ErrCode & ": " & ErrDetails)
                    rep.ErrorCode = ErrCode
                    rep.[Value] = XScanValue
                    rep.ErrorType = ExecuteReport.ExecuteErrorType.None
                    rep.GuiScriptDynpro = ""
                    rep.GuiScriptProgram = ""

                Next

            End If
        Else
            ' When there is no message table and no exception, rep stays Nothing and Nothing is
            ' returned.
            If msapRFC.Exception.ToString <> "" Then

                rep = ExecuteReport.BatchInputFailureReport(msapRFC.Exception.ToString, Nothing)
                rep.[Value] = XScanValue
                rep.GuiScriptDynpro = ""
                rep.GuiScriptProgram = ""
            End If
        End If

        ' Releases the COM parameter references held by this call.
        I_TCODE = Nothing
        I_MODE = Nothing
        I_UPDATE = Nothing
        T_BDCDATA = Nothing
        T_BDCMESSAGES = Nothing
        Return rep

    End Function

    Public Shared Function interpret(FieldValue As String, XScanValue As String, parameters As List(Of clsParameter)) As String
        Return GlobalModule.InsertDynamicValue2(XScanValue, FieldValue, 0, -1, parameters)
    End Function

    ''' <summary>
    ''' On an error it logs the exception and returns "********".
    ''' </summary>
    Public Shared Function KANN_RAUS_interpret(FieldValue As String, XScanValue As String) As String
        Try
            If FieldValue = "%VALUE%" Then Return XScanValue

            If FieldValue = "%TIME%" Then Return DateTime.Now.ToString("HH:mm:ss")
            If FieldValue = "%MTIME%" Then Return DateTime.Now.ToString("HH:mm")
            If FieldValue = "%DATE%" Then Return Format(Today.Day(), "00") & "." & Format(Month(Today()), "00") & "." & Year(Today())
            If FieldValue = "%SDATE%" Then Return Year(Today()) & Format(Month(Today()), "00") & Format(Today.Day(), "00")

            ' Exact tokens are checked first. The length guard keeps the seven-character prefix
            ' tests from throwing on short values, which are returned unchanged.
            If FieldValue.Length < 7 Then Return FieldValue

            If FieldValue.Substring(0, 7) = "%REGEX%" Then
                ' Everything after "%REGEX%" is the pattern; the first match is returned, or an
                ' empty string when nothing matches.
                Dim searchString As String = FieldValue.Substring(7, FieldValue.Length - 7)

                Return (Regex.Match(XScanValue, searchString).Value)
            End If
            ' For example, "%REGEX:2%\d+" gives str "2%\d+" and IndexTo 1. StringIndex is then
            ' "2", the pattern begins at index 9 as "\d+", and the third match (index 2) is
            ' returned.
            If FieldValue.Substring(0, 7) = "%REGEX:" Then
                Dim str As String = FieldValue.Substring(7, FieldValue.Length - 7)
                Dim IndexTo As Integer = str.IndexOf("%")

                Dim StringIndex As Integer = CInt(FieldValue.Substring(7, IndexTo))

                Dim searchString As String = FieldValue.Substring(8 + IndexTo, FieldValue.Length - (8 + IndexTo))

                Return (Regex.Matches(XScanValue, searchString)(StringIndex).Value)
            End If

            Return FieldValue

        Catch ex As Exception
            GlobalModule.Log(ex, "")
            Return "********"
        End Try

    End Function

End Class
