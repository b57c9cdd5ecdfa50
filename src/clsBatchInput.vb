' Models a batch-input recording: a transaction code plus an ordered list of screen and field
' instructions, loaded from tab-separated text and run on an SAP system through ClassRFC. Both
' classes persist through XmlObject. The linked SapConfig is not written itself;
' BeforeSerialization replaces it with its GUID and AfterDeSerialization loads it back, so callers
' must call those around saving and loading. Execute hands the whole object to the
' CALL_TRANSACTION_FROM_TABLE call and returns every outcome as an ExecuteReport.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Xml.Serialization


Public Class clsBatchInput
    Inherits XmlObject(Of clsBatchInput)
    Private _transactionCode As String
    Private _instructions As New List(Of clsBatchInputInstructions)

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Appends one instruction; the order of calls is the order kept in Instructions.
    ''' </summary>
    Public Sub Add(pProgram As String, pDynpro As String, pDynbegin As String, pFnam As String, pFval As String, pOffset As Integer, pLength As Integer)
        Dim i As New clsBatchInputInstructions(pProgram, pDynpro, pDynbegin, pFnam, pFval, pOffset, pLength)
        _instructions.Add(i)
    End Sub
    ''' <summary>
    ''' Splits the line on tabs and keeps the first five columns, trimmed, with offset and length 0;
    ''' a line with fewer than five columns throws IndexOutOfRangeException. When the third column
    ''' is T the fourth becomes the transaction code and the line is still added as an instruction,
    ''' so a line with empty program and dynpro, then T and ABC1, sets TransactionCode to ABC1.
    ''' </summary>
    Public Sub InterpretLine(pLine As String)
        Dim tModuleForCheck As String = Regex.Split(pLine, vbTab)(0).Trim
        Dim tDynpro As String = Regex.Split(pLine, vbTab)(1).Trim
        Dim tDynbegin As String = Regex.Split(pLine, vbTab)(2).Trim
        Dim tFnam As String = Regex.Split(pLine, vbTab)(3).Trim
        Dim tFval As String = Regex.Split(pLine, vbTab)(4).Trim

        Add(tModuleForCheck, tDynpro, tDynbegin, tFnam, tFval, 0, 0)
        If tDynbegin = "T" Then
            _transactionCode = tFnam
        End If
    End Sub
    ''' <summary>
    ''' Clears the instructions before checking the file, so a missing path leaves the list empty
    ''' and returns False; TransactionCode is not reset. Exceptions from InterpretLine reach the
    ''' caller.
    ''' </summary>
    Public Function LoadInstructionsFromTXT(pPath As String) As Boolean
        _instructions.Clear()
        If IO.File.Exists(pPath) Then
            Using fs As New IO.StreamReader(pPath)
            Dim tLine As String = fs.ReadLine

            Do Until tLine Is Nothing
                InterpretLine(tLine)
                tLine = fs.ReadLine
            Loop
            End Using
        Else
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Not serialized; SapConfigGuid is written instead.
    ''' </summary>
    <Xml.Serialization.XmlIgnore>
    <Browsable(False)>
    Public Property SapConfig As Sap.SapConfig
    <Xml.Serialization.XmlIgnore>
    <Browsable(False)>
    Public ReadOnly Property SapConfigString As String
        Get
            ' _sapConfig is the backing field of the SapConfig auto-property; the result is that
            ' config's Comment, or Nothing when no config is set.
            If Not IsNothing(_sapConfig) Then
                Return _sapConfig.Comment
            Else
                Return Nothing
            End If
        End Get
    End Property
    <Browsable(False)>
    Public Property SapConfigGuid As Guid

    <DisplayName("Batchinput Name")>
    Public Property BatchInputName As String
    Public Property Instructions As List(Of clsBatchInputInstructions)
        Get
            Return _instructions
        End Get
        Set(value As List(Of clsBatchInputInstructions))
            _instructions = value
        End Set
    End Property
    Public Property TransactionCode As String
        Get
            Return _transactionCode
        End Get
        Set(value As String)
            _transactionCode = value
        End Set
    End Property
    Public Sub Clear()
        _instructions.Clear()
        _transactionCode = String.Empty
    End Sub
    Public Overrides Function ToString() As String
        Return TransactionCode
    End Function
    ''' <summary>
    ''' Empty means no instructions, or a Nothing list, together with a blank transaction code;
    ''' either one alone makes it non-empty.
    ''' </summary>
    Public Function IsEmpty() As Boolean
        If (IsNothing(_instructions) OrElse
           _instructions.Count = 0) And
           String.IsNullOrWhiteSpace(_transactionCode) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Runs the recording through a new ClassRFC bound to pSapConfig. If the function can be added,
    ''' SetParamsCALL_TRANSACTION_FROM_TABLE sets the parameters and makes the call with this
    ''' object, the scan value, the parameters and the fixed values N and A. A failure's message is
    ''' added to CaptureFormExceptionStrings, and the function is then removed again.
    ''' </summary>
    Public Function Execute(
        pScanValue As String,
        pSapConfig As Sap.SapConfig,
        parameters As List(Of clsParameter)
        ) As ExecuteReport
        Try
            Dim rfc As New ClassRFC
            rfc.SapConfig = pSapConfig

            If rfc.Add("CALL_TRANSACTION_FROM_TABLE") Then
                Dim tImportResult As ExecuteReport = rfc.SetParamsCALL_TRANSACTION_FROM_TABLE(Me, pScanValue, parameters, "N", "A")
                If Not tImportResult.Success Then
                    CaptureFormExceptionStrings.Add(tImportResult.CustomErrorMessage)
                End If

                rfc.Remove("CALL_TRANSACTION_FROM_TABLE")
                Return tImportResult
            Else
                ' When Add fails, any messages already collected are shown together, one per line,
                ' and the last one becomes the report's message; with none collected, control
                ' falls to the generic unknown-error report.
                If CaptureFormExceptionStrings.Count > 0 Then
                    Dim tCustomError As String = ""
                    For Each i As String In CaptureFormExceptionStrings
                        tCustomError = tCustomError & i.ToString & vbCrLf
                    Next
                    MsgBox(tCustomError)
                    Return New ExecuteReport(False, ExecuteReport.ExecuteErrorType.BatchExecuteFailure, ExecuteReport.ErrorType2.ErrorM, CaptureFormExceptionStrings(CaptureFormExceptionStrings.Count - 1), Nothing, "", "", "", "", "")
                End If


            End If

        Catch ex As Exception
            Return New ExecuteReport(False, ExecuteReport.ExecuteErrorType.BatchExecuteFailure, ExecuteReport.ErrorType2.ErrorM, "", ex, "", "", "", "", "")
        End Try
        Return New ExecuteReport(False, ExecuteReport.ExecuteErrorType.BatchExecuteFailure, ExecuteReport.ErrorType2.ErrorM, "unknown error occurred", Nothing, "", "", "", "", "")
    End Function
    ''' <summary>
    ''' Reloads the config by its GUID and clears the GUID (Nothing is Guid.Empty) only when the
    ''' load returned an object, so a failed load keeps the GUID for a later try.
    ''' </summary>
    Public Sub AfterDeSerialization()
        If SapConfigGuid <> Guid.Empty Then
            SapConfig = XmlObject(Of Sap.SapConfig).Load(SapConfigGuid)
            If Not IsNothing(SapConfig) Then
                SapConfigGuid = Nothing
            End If
        End If
    End Sub
    ''' <summary>
    ''' Call before saving: records the config's GUID, because the SapConfig property itself is
    ''' XmlIgnore.
    ''' </summary>
    Public Sub BeforeSerialization()
        If Not IsNothing(SapConfig) Then
            SapConfigGuid = SapConfig.GUID
        End If
    End Sub
End Class
''' <summary>
''' One instruction row; the parameterless constructor is the one XML deserialization needs.
''' </summary>
Public Class clsBatchInputInstructions
    Inherits XmlObject(Of clsBatchInputInstructions)
    Private _program As String
    Private _dynpro As String
    Private _dynbegin As String
    Private _fnam As String
    Private _fval As String
    Private _offset As Integer
    Private _length As Integer

    Public Sub New()

    End Sub
    Public Sub New(pProgram As String, pDynpro As String, pDynbegin As String, pFnam As String, pFval As String, pOffset As Integer, pLength As Integer)
        _program = pProgram
        _dynpro = pDynpro
        _dynbegin = pDynbegin
        _fnam = pFnam
        _fval = pFval
        _offset = pOffset
        _length = pLength
    End Sub
    Public Property Program As String
        Get
            Return _program
        End Get
        Set(value As String)
            _program = value
        End Set
    End Property
    Public Property Dynpro As String
        Get
            Return _dynpro
        End Get
        Set(value As String)
            _dynpro = value
        End Set
    End Property
    Public Property Dynbegin As String
        Get
            Return _dynbegin
        End Get
        Set(value As String)
            _dynbegin = value
        End Set
    End Property
    Public Property Fnam As String
        Get
            Return _fnam
        End Get
        Set(value As String)
            _fnam = value
        End Set
    End Property
    Public Property Fval As String
        Get
            Return _fval
        End Get
        Set(value As String)
            _fval = value
        End Set
    End Property
    Public Property Offset As Integer
        Get
            Return _offset
        End Get
        Set(value As Integer)
            _offset = value
        End Set
    End Property
    Public Property Length As Integer
        Get
            Return _length
        End Get
        Set(value As Integer)
            _length = value
        End Set
    End Property
    <Browsable(False)>
    Public Property Comment As String
End Class
