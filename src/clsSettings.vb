''' <summary>
''' Holds a set of settings as an XML-persisted object through XmlObject(Of clsSettings): the
''' Costumer, Response, Company and Mac strings, MaxDelay and three Boolean flags. Every property
''' passes straight through to its field except Response, whose getter turns Nothing into an empty
''' string. Callers can use Response without a null check, while Costumer, Company and Mac may still
''' be Nothing.
''' </summary>
Public Class clsSettings
    Inherits XmlObject(Of clsSettings)
    Private _costumer As String
    Private _response As String
    Private _company As String
    Private _mac As String
    ''' <summary>
    ''' MaxDelay has no range check; it keeps whatever value is set, 0 by default.
    ''' </summary>
    Private _maxDelay As Integer

    Private _autoStartCaptureMode As Boolean
    Private _autoFocus As Boolean
    Private _smallCaptureMode As Boolean


    Public Property Costumer As String
        Get
            Return _costumer
        End Get
        Set(value As String)
            _costumer = value
        End Set
    End Property


    Public Property Response As String
        Get
            If Not IsNothing(_response) Then
                Return _response
            Else
                Return ""
            End If
        End Get
        Set(value As String)
            _response = value
        End Set
    End Property

    Public Property Company As String
        Get
            Return _company
        End Get
        Set(value As String)
            _company = value
        End Set
    End Property

    Public Property Mac As String
        Get
            Return _mac
        End Get
        Set(value As String)
            _mac = value
        End Set
    End Property


    Public Property MaxDelay As Integer
        Get
            Return _maxDelay
        End Get
        Set(value As Integer)
            _maxDelay = value
        End Set
    End Property

    Public Property AutoFocus As Boolean
        Get
            Return _autoFocus
        End Get
        Set(value As Boolean)
            _autoFocus = value
        End Set
    End Property

    Public Property AutoStartCaptureMode As Boolean
        Get
            Return _autoStartCaptureMode
        End Get
        Set(value As Boolean)
            _autoStartCaptureMode = value
        End Set
    End Property

    Public Property SmallCaptureMode As Boolean
        Get
            Return _smallCaptureMode
        End Get
        Set(value As Boolean)
            _smallCaptureMode = value
        End Set
    End Property

End Class
