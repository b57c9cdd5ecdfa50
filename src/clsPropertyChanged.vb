''' <summary>
''' Keeps a single text value and raises PropertyChanged when it changes, remembering in IsChanged
''' that some change has happened.
''' </summary>
Public Class clsPropertyChanged
    Implements System.ComponentModel.INotifyPropertyChanged
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Sets the flag before raising the event, so handlers already see IsChanged as True; nothing
    ''' here ever resets it.
    ''' </summary>
    Private Sub OnPropertyChanged(ByVal propertyName As String)
        _IsChanged = True
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
    Private _IsChanged As Boolean = False
    Public ReadOnly Property IsChanged As Boolean
        Get
            Return _IsChanged
        End Get
    End Property

#Region "TextValue"
    Private _TextValue As String = String.Empty
    ''' <summary>
    ''' A text value
    ''' </summary>
    Public Property TextValue() As String
        Get
            Return _TextValue
        End Get
        Set(ByVal value As String)
            ' Assigning the same text again raises no event and leaves IsChanged as it was.
            If value <> _TextValue Then
                _TextValue = value
                OnPropertyChanged("TextValue")
            End If
        End Set
    End Property


#End Region
End Class
