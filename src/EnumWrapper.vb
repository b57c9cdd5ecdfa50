''' <summary>
''' Wraps one member of enum T as an integer Key plus its Value name, and EnumToList builds one
''' wrapper per declared member of T. Value is looked up from Key on each read, and setting Value
''' parses the name back into Key.
''' </summary>
Friend Class EnumWrapper(Of T)
	Public Property Key() As Integer
		Get
			Return _key
		End Get
		Set(value As Integer)
			_key = value
		End Set
	End Property
	Private _key As Integer
	Public Property Value() As String
		Get
			' GetName returns Nothing when Key matches no member of T.
			Return [Enum].GetName(GetType(T), Key)
		End Get
		Set(value As String)
			Key = CInt([Enum].Parse(GetType(T), value))
		End Set
	End Property
	Private _value As String

	Public Sub New(value As T)
		Key = CInt([Enum].Parse(GetType(T), value.ToString()))
	End Sub

	Public Overloads Shared Function EnumToList(Of T)() As List(Of EnumWrapper(Of T))
		Dim enumType As Type = GetType(T)
		Dim enumValues As Array = [Enum].GetValues(enumType)
		Dim enumList As New List(Of EnumWrapper(Of T))()

		For Each value As Integer In enumValues
			enumList.Add(New EnumWrapper(Of T)(CType([Enum].Parse(enumType, value.ToString()), T)))
		Next
		Return enumList
	End Function
End Class
