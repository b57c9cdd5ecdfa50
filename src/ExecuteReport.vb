''' <summary>
''' Outcome of one step. Success says whether it worked, ErrorType says which kind of step failed,
''' and InternalErrorType gives the severity.
''' </summary>
Public Class ExecuteReport

    Private _exception As Exception
    Private _customErrorMessage As String
    Private _ownMessage As String
    Private _ACKresult As String
    Private _success As Boolean
    Private _errorType As ExecuteErrorType
    Private _error As ErrorType2
    Private _errorCode As String
    Private _value As String
    ''' <summary>
    ''' The constructor always assigns this field from pProgram, so its value comes from that
    ''' argument. A caller that passes Nothing explicitly leaves it Nothing despite this
    ''' initializer.
    ''' </summary>
    Private _gScriptProgram As String = ""
    Private _gScriptDynpro As String = ""
    ''' <summary>
    ''' The RegEx, Batch, PowerShell, Web and Other factories do not pass pProgram, so for their
    ''' reports this stays "". Only the GuiScripting factories and FailureReport can fill it.
    ''' </summary>
    Public Property GuiScriptProgram As String
        Get
            Return _gScriptProgram
        End Get
        Set(value As String)
            _gScriptProgram = value
        End Set
    End Property
    ''' <summary>
    ''' The GuiScripting factories and FailureReport fill this from their pScreenNumber argument,
    ''' which the constructor receives as pDynproNbr.
    ''' </summary>
    Public Property GuiScriptDynpro As String
        Get
            Return _gScriptDynpro
        End Get
        Set(value As String)
            _gScriptDynpro = value
        End Set
    End Property
    ''' <summary>
    ''' pProgram fills GuiScriptProgram and pDynproNbr fills GuiScriptDynpro, in that order after
    ''' pErrorCode. Value is not set here and stays Nothing.
    ''' </summary>
    Public Sub New(pSuccess As Boolean, pErrorType As ExecuteErrorType, pErrorType2 As ErrorType2, pCustomErrorMessage As String, Optional pException As Exception = Nothing, Optional pErrorCode As String = "", Optional pProgram As String = "", Optional pDynproNbr As String = "", Optional pownMessage As String = "", Optional pACKresult As String = "")
        ' The constructor copies every argument as given with no checks. A Nothing message or
        ' Nothing exception is stored and returned unchanged by the properties.
        _success = pSuccess
        _errorType = pErrorType
        _error = pErrorType2
        _customErrorMessage = pCustomErrorMessage
        ' No factory in this class passes pownMessage or pACKresult, so reports built by factories
        ' start with both as "". Callers fill them afterwards through the ownMessage and ACKresult
        ' setters.
        _ACKresult = pACKresult
        _ownMessage = pownMessage
        _exception = pException
        _errorCode = pErrorCode
        _gScriptDynpro = pDynproNbr
        _gScriptProgram = pProgram
    End Sub

    ''' <summary>
    ''' Members take their numbers by position, so inserting or reordering shifts the values of the
    ''' later ones.
    ''' </summary>
    Public Enum ExecuteErrorType

        ''' <summary>
        ''' None is 0. No factory in this class uses None or TimeOut, so they appear only through
        ''' FailureReport, the constructor or the ErrorType setter.
        ''' </summary>
        None
        RegExFailure
        BatchExecuteFailure
        GuiScriptingExecuteFailure
        PowerShellScriptExecuteFailure
        WebScriptExecuteFailure
        WebServiceExecuteFailure
        TimeOut
        Other

    End Enum
    ''' <summary>
    ''' Numbered by position as well, from Success = 0 to Ignore = 5. The fixed-kind factories use
    ''' only ErrorM and Ignore; the other levels come only from FailureReport, the constructor or
    ''' the setter.
    ''' </summary>
    Public Enum ErrorType2
        Success
        Information
        Warning
        ErrorM
        Alarm
        Ignore
    End Enum

    ''' <summary>
    ''' Success is not tied to InternalErrorType or ErrorType. FailureReport can build a report with
    ''' Success True and severity ErrorM, so readers must decide which field they trust.
    ''' </summary>
    Public Property Success As Boolean
        Get
            Return _success
        End Get
        Set(value As Boolean)
            _success = value
        End Set
    End Property
    Public Property ErrorType As ExecuteErrorType
        Get
            Return _errorType
        End Get
        Set(value As ExecuteErrorType)
            _errorType = value
        End Set
    End Property
    Public Property InternalErrorType As ErrorType2
        Get
            Return _error
        End Get
        Set(value As ErrorType2)
            _error = value
        End Set
    End Property
    Public Property CustomErrorMessage As String
        Get
            Return _customErrorMessage
        End Get
        Set(value As String)
            _customErrorMessage = value
        End Set
    End Property
    ''' <summary>
    ''' ownMessage is a separate message field from CustomErrorMessage. The factories set only
    ''' CustomErrorMessage, from pMessage.
    ''' </summary>
    Public Property ownMessage As String
        Get
            Return _ownMessage
        End Get
        Set(value As String)
            _ownMessage = value
        End Set
    End Property
    Public Property ACKresult As String
        Get
            Return _ACKresult
        End Get
        Set(value As String)
            _ACKresult = value
        End Set
    End Property
    Public Property Exception As Exception
        Get
            Return _exception
        End Get
        Set(value As Exception)
            _exception = value
        End Set
    End Property
    ''' <summary>
    ''' ErrorCode is "" for reports from the constructor default or the five short factories. It is
    ''' Nothing from the GuiScripting factories and FailureReport when no code is passed.
    ''' String.IsNullOrEmpty covers both cases.
    ''' </summary>
    Public Property ErrorCode As String
        Get
            Return _errorCode
        End Get
        Set(value As String)
            _errorCode = value
        End Set
    End Property
    ''' <summary>
    ''' Value is filled only through this setter, since no constructor argument or factory assigns
    ''' _value.
    ''' </summary>
    Public Property Value As String
        Get
            Return _value
        End Get
        Set(value As String)
            _value = value
        End Set
    End Property

    ''' <summary>
    ''' Each read builds a new instance. Every factory except FailureReport sets Success to False.
    ''' </summary>
    Public Shared ReadOnly Property RegExFailureReport(pMessage As String, pException As Exception) As ExecuteReport
        Get
            ' Only the first five constructor arguments are given here, so ErrorCode,
            ' GuiScriptProgram and GuiScriptDynpro all take the constructor's "" defaults.
            Return New ExecuteReport(False, ExecuteErrorType.RegExFailure, ErrorType2.ErrorM, pMessage, pException)
        End Get
    End Property

    ''' <summary>
    ''' Same kind as RegExFailureReport but with severity Ignore. Success is still False, so
    ''' severity alone separates this from a real error.
    ''' </summary>
    Public Shared ReadOnly Property RegExInfoReport(pMessage As String, pException As Exception) As ExecuteReport
        Get
            Return New ExecuteReport(False, ExecuteErrorType.RegExFailure, ErrorType2.Ignore, pMessage, pException)
        End Get
    End Property

    ''' <summary>
    ''' The property name says BatchInput, but the kind it records is BatchExecuteFailure.
    ''' </summary>
    Public Shared ReadOnly Property BatchInputFailureReport(pMessage As String, pException As Exception) As ExecuteReport
        Get
            Return New ExecuteReport(False, ExecuteErrorType.BatchExecuteFailure, ErrorType2.ErrorM, pMessage, pException)
        End Get
    End Property

    ''' <summary>
    ''' pErrorCode defaults to Nothing here, while the constructor's default is "". ErrorCode is
    ''' therefore Nothing unless a code is passed.
    ''' </summary>
    Public Shared ReadOnly Property GuiScriptingFailureReport(pMessage As String, pException As Exception, Optional pErrorCode As String = Nothing, Optional pProgram As String = "", Optional pScreenNumber As String = "") As ExecuteReport
        Get
            ' pScreenNumber is passed in the pDynproNbr position, so it ends up in
            ' GuiScriptDynpro, while pProgram ends up in GuiScriptProgram.
            Return New ExecuteReport(False, ExecuteErrorType.GuiScriptingExecuteFailure, ErrorType2.ErrorM, pMessage, pException, pErrorCode, pProgram, pScreenNumber)
        End Get
    End Property
    Public Shared ReadOnly Property GuiScriptingInfoReport(pMessage As String, pException As Exception, Optional pErrorCode As String = Nothing, Optional pProgram As String = "", Optional pScreenNumber As String = "") As ExecuteReport
        Get
            ' This differs from GuiScriptingFailureReport only by severity Ignore. For example, a
            ' call with pErrorCode "X" gives Success False, GuiScriptingExecuteFailure, Ignore and
            ' ErrorCode "X".
            Return New ExecuteReport(False, ExecuteErrorType.GuiScriptingExecuteFailure, ErrorType2.Ignore, pMessage, pException, pErrorCode, pProgram, pScreenNumber)
        End Get
    End Property
    ''' <summary>
    ''' The only factory where the caller chooses Success and both error kinds.
    ''' </summary>
    Public Shared ReadOnly Property FailureReport(succes As Boolean, ErrorType As ExecuteErrorType, errortype2 As ErrorType2, pMessage As String, pException As Exception, Optional pErrorCode As String = Nothing, Optional pProgram As String = "", Optional pScreenNumber As String = "") As ExecuteReport
        Get
            ' Arguments pass straight through in constructor order, so succes can be True with any
            ' error kind. Example: FailureReport(True, None, Success, "ok", Nothing) gives a
            ' report with ErrorCode Nothing and both GUI fields "".
            Return New ExecuteReport(succes, ErrorType, errortype2, pMessage, pException, pErrorCode, pProgram, pScreenNumber)
        End Get
    End Property
    ''' <summary>
    ''' This has a fixed kind PowerShellScriptExecuteFailure and severity ErrorM, and leaves
    ''' ErrorCode and the GUI fields "".
    ''' </summary>
    Public Shared ReadOnly Property PowerShellScriptFailureReport(pMessage As String, pException As Exception) As ExecuteReport
        Get
            Return New ExecuteReport(False, ExecuteErrorType.PowerShellScriptExecuteFailure, ErrorType2.ErrorM, pMessage, pException)
        End Get
    End Property

    ''' <summary>
    ''' Same shape as the PowerShell factory, with the kind WebScriptExecuteFailure.
    ''' </summary>
    Public Shared ReadOnly Property WebScriptFailureReport(pMessage As String, pException As Exception) As ExecuteReport
        Get
            Return New ExecuteReport(False, ExecuteErrorType.WebScriptExecuteFailure, ErrorType2.ErrorM, pMessage, pException)
        End Get
    End Property

    ''' <summary>
    ''' Same shape again, with the kind WebServiceExecuteFailure.
    ''' </summary>
    Public Shared ReadOnly Property WebServiceFailureReport(pMessage As String, pException As Exception) As ExecuteReport
        Get
            Return New ExecuteReport(False, ExecuteErrorType.WebServiceExecuteFailure, ErrorType2.ErrorM, pMessage, pException)
        End Get
    End Property

    ''' <summary>
    ''' This factory gives the kind Other with severity ErrorM. TimeOut has no factory of its own
    ''' and needs FailureReport.
    ''' </summary>
    Public Shared ReadOnly Property OtherFailureReport(pMessage As String, pException As Exception) As ExecuteReport
        Get
            Return New ExecuteReport(False, ExecuteErrorType.Other, ErrorType2.ErrorM, pMessage, pException)
        End Get
    End Property

End Class
