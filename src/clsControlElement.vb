''' <summary>
''' Serializable data record for one control element, typed through XmlObject(Of clsControlElement),
''' with string fields for identity, classification, text, value, column and result. It also has
''' integer Offset and Length and an EnumAction choosing the operation. Every property is a plain
''' wrapper over its own backing field with no validation, so strings default to Nothing, the
''' integers to 0 and Action to None.
''' </summary>
<Serializable> Public Class clsControlElement
    Inherits XmlObject(Of clsControlElement)

    Private _id As String
    Public Property ID() As String
        Set(ByVal value As String)
            _id = value
        End Set
        Get
            Return Me._id
        End Get
    End Property
    Private _name As String
    Public Property Name() As String
        Set(ByVal value As String)
            _name = value
        End Set
        Get
            Return Me._name
        End Get
    End Property
    Private _tag As String
    Public Property Tag() As String
        Set(ByVal value As String)
            _tag = value
        End Set
        Get
            Return Me._tag
        End Get
    End Property
    Private _type As String
    Public Property Type() As String
        Set(ByVal value As String)
            _type = value
        End Set
        Get
            Return Me._type
        End Get
    End Property
    Private _class As String
    ''' <summary>
    ''' Named with a trailing underscore because Class is a reserved word in Visual Basic.
    ''' </summary>
    Public Property Class_() As String
        Set(ByVal value As String)
            _class = value
        End Set
        Get
            Return Me._class
        End Get
    End Property

    Private _innertext As String
    Public Property InnerText() As String
        Set(ByVal value As String)
            _innertext = value
        End Set
        Get
            Return Me._innertext
        End Get
    End Property
    Private _value As String
    Public Property Value() As String
        Set(ByVal value As String)
            _value = value
        End Set
        Get
            Return Me._value
        End Get
    End Property
    ''' <summary>
    ''' No range is enforced, so negative or oversized values pass through unchanged.
    ''' </summary>
    Private _offset As Integer
    Public Property Offset() As Integer
        Set(ByVal value As Integer)
            _offset = value
        End Set
        Get
            Return Me._offset
        End Get
    End Property
    Private _length As Integer
    Public Property Length() As Integer
        Set(ByVal value As Integer)
            _length = value
        End Set
        Get
            Return Me._length
        End Get
    End Property
    Private _column As String
    Public Property Column() As String
        Set(ByVal value As String)
            _column = value
        End Set
        Get
            Return Me._column
        End Get
    End Property
    Private _result As String
    Public Property Result() As String
        Set(ByVal value As String)
            _result = value
        End Set
        Get
            Return Me._result
        End Get
    End Property
    Private _action As EnumAction
    ''' <summary>
    ''' An instance that is never assigned keeps the value 0, which is None.
    ''' </summary>
    Public Property Action() As EnumAction
        Set(ByVal value As EnumAction)
            _action = value
        End Set
        Get
            Return Me._action
        End Get
    End Property


    Public Enum EnumAction
        None
        ''' <summary>
        ''' Trailing underscores on Set_, Get_ and Stop_ and the brackets around Go avoid clashes
        ''' with Visual Basic keywords.
        ''' </summary>
        Set_
        Get_
        Click
        Enter
        Submit
        [Go]
        Refresh
        Pause
        Stop_
        ''' <summary>
        ''' Set_Enter is a separate member, not a flag combination; the enum has no Flags attribute,
        ''' so members are not meant to be OR-ed.
        ''' </summary>
        Set_Enter
        Check
    End Enum
End Class
