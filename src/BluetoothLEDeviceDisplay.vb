' Adapts a Windows DeviceInformation record for XAML data binding. BluetoothLEDeviceDisplay
' exposes the record's Id, Name, pairing state and property bag as read-only properties.
' GeneralPropertyValueConverter lets a binding pull one entry out of that property bag by key,
' with the key given as the converter parameter.
Imports System.ComponentModel
Imports Windows.Devices.Enumeration
Imports Windows.UI.Xaml.Data
Imports Windows.UI.Xaml.Media.Imaging

Public Class BluetoothLEDeviceDisplay
    Implements INotifyPropertyChanged

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Private deviceInfo As DeviceInformation

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The setter is private, so the wrapped record can be replaced only from inside this class;
    ''' the read-only properties below all read through deviceInfo.
    ''' </summary>
    Public Property DeviceInformation() As DeviceInformation

        Get
            Return deviceInfo
        End Get
        Private Set(ByVal Value As DeviceInformation)
            Me.deviceInfo = Value
        End Set
    End Property

    Private _DeviceInformation As DeviceInformation
    ''' <summary>
    ''' Id, Name, IsPaired and Properties dereference deviceInfo directly, so a record must be set
    ''' before they are read or they throw NullReferenceException.
    ''' </summary>
    Public ReadOnly Property Id As String
        Get
            Return deviceInfo.Id
        End Get
    End Property

    Public ReadOnly Property Name As String
        Get
            Return deviceInfo.Name
        End Get
    End Property

    Public ReadOnly Property IsPaired As Boolean
        Get
            Return (deviceInfo.Pairing.IsPaired)
        End Get
    End Property

    Public ReadOnly Property Properties As IReadOnlyDictionary(Of String, Object)
        Get
            Return deviceInfo.Properties
        End Get
    End Property

    Private _glyphBitmapImage As BitmapImage
    Public Property GlyphBitmapImage() As BitmapImage
        Get
            Return _glyphBitmapImage
        End Get
        Private Set(ByVal Value As BitmapImage)
            Me._glyphBitmapImage = Value
        End Set
    End Property

End Class

Public Class GeneralPropertyValueConverter
    Implements IValueConverter

    ''' <summary>
    ''' Returns Nothing when value is not a read-only string-keyed dictionary, or when the parameter
    ''' is not a non-empty string. Otherwise it indexes the dictionary, which throws
    ''' KeyNotFoundException for an absent key; for example, binding Properties with the parameter
    ''' System.Devices.Aep.IsConnected yields that entry's boxed value when it is present.
    ''' </summary>
    Public Function Convert(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal language As String) As Object Implements IValueConverter.Convert

        Dim result As Object = Nothing
        Dim properties = TryCast(value, IReadOnlyDictionary(Of String, Object))
        Dim propertyName = TryCast(parameter, String)

        If properties IsNot Nothing AndAlso propertyName IsNot Nothing Then
            If Not (String.IsNullOrEmpty(propertyName)) Then
                result = properties(propertyName)
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' This always throws, so bindings that use this converter must be one-way.
    ''' </summary>
    Public Function ConvertBack(ByVal value As Object, ByVal targetType As Type, ByVal parameter As Object, ByVal language As String) As Object Implements IValueConverter.ConvertBack

        Throw New NotImplementedException()
    End Function

End Class
