' Describes one scanner device as an XML-persisted object: its name, type, per-transport
' connection settings, an active flag and the activities a scan is handed to. The activities
' themselves are not written to XML. BeforeSerialization copies their GUIDs into ActivityGuids,
' which is saved under an Activities element. AfterDeSerialization loads each activity back by
' GUID through XmlObject(Of clsActivity).Load. The two lists only match when the first runs before
' saving and the second after loading. At run time, ProcessCompeleteScan hands a complete scan to
' every activity while the scanner is active and collects their reports.
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Xml.Serialization

Public Class clsScanner
    Inherits XmlObject(Of clsScanner)

    Private _scannerName As String
    ''' <summary>
    ''' DisplayName sets the label a PropertyGrid shows; ToString returns this same name, so lists
    ''' of scanners display it.
    ''' </summary>
    <DisplayName("Device Name")>
    Public Property ScannerName As String
        Get
            Return _scannerName
        End Get
        Set(value As String)
            _scannerName = value
        End Set
    End Property

    Private _scannerType As ScannerTypes
    <DisplayName("Device Type")>
    Property ScannerType As ScannerTypes
        Get
            Return _scannerType
        End Get
        Set(value As ScannerTypes)
            _scannerType = value
        End Set
    End Property

    ''' <summary>
    ''' Text form of ScannerType, hidden from the grid and from XML. The setter uses Enum.TryParse,
    ''' which is case-sensitive here and also accepts numeric strings: Zebra sets Zebra and 4 sets
    ''' BLE. An input such as zebra, or any unknown name, leaves the type unchanged.
    ''' </summary>
    <XmlIgnore()>
    <Browsable(False)>
    Public Property ScannerTypeString As String
        Get
            Return _scannerType.ToString
        End Get
        Set(value As String)
            Dim scType As ScannerTypes
            If [Enum].TryParse(Of ScannerTypes)(value, scType) Then _scannerType = scType
        End Set
    End Property

    Private _connection As String
    <Browsable(False)>
    Public Property Connection As String
        Get
            Return _connection
        End Get
        Set(value As String)
            _connection = value
        End Set
    End Property

    ''' <summary>
    ''' Live activity objects, kept out of XML because their GUIDs go into ActivityGuids instead.
    ''' The getter replaces Nothing with an empty list, so it never returns Nothing.
    ''' </summary>
    Private _activities As List(Of clsActivity)
    <XmlIgnore()>
    Public Property Activities As List(Of clsActivity)
        Get
            If IsNothing(_activities) Then _activities = New List(Of clsActivity)
            Return _activities
        End Get
        Set(value As List(Of clsActivity))
            _activities = value
        End Set
    End Property

    ''' <summary>
    ''' Reads _activities directly and returns Nothing for an index outside the list instead of
    ''' throwing; the setter has no such guard.
    ''' </summary>
    <XmlIgnore()>
    Public Property Activity(pIndex As Integer) As clsActivity
        Get
            Try
                Return _activities(pIndex)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(value As clsActivity)
            _activities(pIndex) = value
        End Set
    End Property

    ''' <summary>
    ''' Serialized as an Activities element with one GUID child per entry; this is the persisted
    ''' form of the Activities list.
    ''' </summary>
    Private _activityGuids As New List(Of Guid)
    <XmlArray("Activities"), XmlArrayItem("GUID")>
    Public Property ActivityGuids As List(Of Guid)
        Get
            Return _activityGuids
        End Get
        Set(value As List(Of Guid))
            _activityGuids = value
        End Set
    End Property


    ''' <summary>
    ''' Each transport's settings object is created up front and saved with the scanner whatever
    ''' ScannerType is, so switching type keeps the other transports' values. Browsable(False) keeps
    ''' these out of the grid.
    ''' </summary>
    Private _rs232setting As New RS232Settings
    <Browsable(False)>
    Public Property RS232Setting As RS232Settings
        Get
            Return _rs232setting
        End Get
        Set(value As RS232Settings)
            _rs232setting = value
        End Set
    End Property
    Private _BLEsetting As New BLESettings
    <Browsable(False)>
    Public Property BLESetting As BLESettings
        Get
            Return _BLEsetting
        End Get
        Set(value As BLESettings)
            _BLEsetting = value
        End Set
    End Property

    Private _PandaSetting As New PandaSettings
    <Browsable(False)>
    Public Property PandaSetting As PandaSettings
        Get
            Return _PandaSetting
        End Get
        Set(value As PandaSettings)
            _PandaSetting = value
        End Set
    End Property

    Private _ZebraSettings As New ZebraSettings
    <Browsable(False)>
    Public Property ZebraSetting As ZebraSettings
        Get
            Return _ZebraSettings
        End Get
        Set(value As ZebraSettings)
            _ZebraSettings = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds _activities from the saved GUIDs in their order. A GUID for which Load returns
    ''' Nothing is skipped, so the result can be shorter than ActivityGuids. The previous list is
    ''' replaced, not merged.
    ''' </summary>
    Public Sub AfterDeSerialization()
        Dim di As New List(Of clsActivity)
        For i As Integer = 0 To _activityGuids.Count - 1 Step 1
            If Not IsNothing(XmlObject(Of clsActivity).Load(_activityGuids(i))) Then
                di.Add(XmlObject(Of clsActivity).Load(_activityGuids(i)))
            End If
        Next
        _activities = di
    End Sub

    ''' <summary>
    ''' Clears and refills ActivityGuids from Activities, skipping Nothing entries. Going through
    ''' the Activities getter means a Nothing list simply yields no GUIDs.
    ''' </summary>
    Public Sub BeforeSerialization()
        _activityGuids.Clear()
        If Activities.Count > 0 Then
            For i As Integer = 0 To Activities.Count - 1 Step 1
                If Not IsNothing(Activities(i)) Then _activityGuids.Add(Activities(i).GUID)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Comma-separated activity names for the grid. For activities A and B the builder holds "A, B,
    ''' ", and cutting the last two characters gives "A, B". With no named activities it returns an
    ''' empty string.
    ''' </summary>
    <XmlIgnore()>
    <DisplayName("Activities")>
    Public ReadOnly Property ActivitiesString As String
        Get
            Dim List As New Text.StringBuilder
            For ii As Integer = 0 To _activities.Count - 1
                If Not IsNothing(_activities(ii)) Then
                    List.Append(_activities(ii).ActivityName & ", ")
                End If
            Next
            Dim Output As String = List.ToString
            If (Output.Length >= 2) Then Output = Output.Substring(0, Output.Length - 2)
            Return Output
        End Get
    End Property

    ''' <summary>
    ''' Gates the Process methods below: while False they return False or an empty list.
    ''' </summary>
    Private _active As Boolean
    Public Property Active As Boolean
        Get
            Return _active
        End Get
        Set(value As Boolean)
            _active = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer writes enum values by member name, so saved files depend on these names
    ''' staying as they are.
    ''' </summary>
    Enum ScannerTypes
        Generic
        scanTXM
        SOAP
        RS232
        BLE
        Panda
        Zebra
    End Enum

    Public Overrides Function ToString() As String
        Return _scannerName
    End Function

    ''' <summary>
    ''' Two Nothing operands are equal, and exactly one Nothing is unequal. Otherwise Activities are
    ''' compared with List.Equals, which is reference equality, so they match only when both
    ''' scanners share the same list instance. Comment and GUID come from the XmlObject base. And
    ''' does not short-circuit, so every comparison runs. The transport settings and Active are not
    ''' compared.
    ''' </summary>
    Public Shared Operator =(pScanner1 As clsScanner, pScanner2 As clsScanner) As Boolean
        If IsNothing(pScanner1) And IsNothing(pScanner2) Then
            Return True
        ElseIf IsNothing(pScanner1) Then
            Return False
        ElseIf IsNothing(pScanner2) Then
            Return False
        ElseIf pScanner1.Activities.Equals(pScanner2.Activities) And pScanner1.Comment = pScanner2.Comment And pScanner1.Connection = pScanner2.Connection And pScanner1.GUID = pScanner2.GUID And pScanner1.ScannerName = pScanner2.ScannerName And pScanner1.ScannerType = pScanner2.ScannerType Then
            Return True
        End If
        Return False
    End Operator

    Public Shared Operator <>(pScanner1 As clsScanner, pScanner2 As clsScanner) As Boolean
        Return Not (pScanner1 = pScanner2)
    End Operator

    ''' <summary>
    ''' Plain value holder saved as the BLESetting element; its integers are 0 until set or loaded.
    ''' </summary>
    Class BLESettings

        Private _companyID As Integer
        Public Property CompanyID As Integer
            Get
                Return _companyID
            End Get
            Set(value As Integer)
                _companyID = value
            End Set
        End Property

        Private _minRssi As Integer
        Public Property MinRssi As Integer
            Get
                Return _minRssi
            End Get
            Set(value As Integer)
                _minRssi = value
            End Set
        End Property

        Private _clearTime As Integer
        Public Property ClearTime As Integer
            Get
                Return _clearTime
            End Get
            Set(value As Integer)
                _clearTime = value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' Serial parameters typed with the System.IO.Ports Handshake, Parity and StopBits enums, saved
    ''' as the RS232Setting element.
    ''' </summary>
    Class RS232Settings
        Private _comPort As String
        Public Property COMPort As String
            Get
                Return _comPort
            End Get
            Set(value As String)
                _comPort = value
            End Set
        End Property

        Private _baudRate As Integer
        Public Property BaudRate As Integer
            Get
                Return _baudRate
            End Get
            Set(value As Integer)
                _baudRate = value
            End Set
        End Property

        Private _dataBits As Integer
        Public Property DataBits As Integer
            Get
                Return _dataBits
            End Get
            Set(value As Integer)
                _dataBits = value
            End Set
        End Property

        Private _handShake As Handshake
        Public Property HandShake As Handshake
            Get
                Return _handShake
            End Get
            Set(value As Handshake)
                _handShake = value
            End Set
        End Property

        Private _parity As Parity
        Public Property Parity As Parity
            Get
                Return _parity
            End Get
            Set(value As Parity)
                _parity = value
            End Set
        End Property

        Private _stopBits As StopBits
        Public Property StopBits As StopBits
            Get
                Return _stopBits
            End Get
            Set(value As StopBits)
                _stopBits = value
            End Set
        End Property

        Private _dtrEnabled As Boolean
        Public Property DtrEnabled As Boolean
            Get
                Return _dtrEnabled
            End Get
            Set(value As Boolean)
                _dtrEnabled = value
            End Set
        End Property

        ''' <summary>
        ''' A free string, separate from the outer ScannerType enum; nothing here keeps the two in
        ''' step.
        ''' </summary>
        Private _scannerType As String
        Public Property ScannerType As String
            Get
                Return _scannerType
            End Get
            Set(value As String)
                _scannerType = value
            End Set
        End Property

        Private _rtsEnabled As Boolean
        Public Property RtsEnabled As Boolean
            Get
                Return _rtsEnabled
            End Get
            Set(value As Boolean)
                _rtsEnabled = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer writes byte arrays as base64 text; Browsable(False) hides them from the
        ''' grid.
        ''' </summary>
        Private _hAckValid As Byte()
        <Browsable(False)>
        Public Property hAckValid As Byte()
            Get
                Return _hAckValid
            End Get
            Set(value As Byte())
                _hAckValid = value
            End Set
        End Property

        Private _hAckFalse As Byte()
        <Browsable(False)>
        Public Property hAckFalse As Byte()
            Get
                Return _hAckFalse
            End Get
            Set(value As Byte())
                _hAckFalse = value
            End Set
        End Property

        Private _hAckEnabled As Boolean
        Public Property hAckEnabled As Boolean
            Get
                Return _hAckEnabled
            End Get
            Set(value As Boolean)
                _hAckEnabled = value
            End Set
        End Property

    End Class

    Public Class PandaSettings

        Private _port As String
        Public Property Port As String
            Get
                Return _port
            End Get
            Set(value As String)
                _port = value
            End Set
        End Property


        Private _user As String
        Public Property User As String
            Get
                Return _user
            End Get
            Set(value As String)
                _user = value
            End Set
        End Property


        Private _password As String
        Public Property Password As String
            Get
                Return _password
            End Get
            Set(value As String)
                _password = value
            End Set
        End Property


        Private _receiveParameter As String
        Public Property ReseiveParameter As String
            Get
                Return _receiveParameter
            End Get
            Set(value As String)
                _receiveParameter = value
            End Set
        End Property

        ''' <summary>
        ''' Created empty on first read, so the getter never returns Nothing, even after Nothing was
        ''' assigned.
        ''' </summary>
        Private _sendParameters As List(Of clsServerSendParameter)
        Public Property SendParameters As List(Of clsServerSendParameter)
            Get
                If IsNothing(_sendParameters) Then _sendParameters = New List(Of clsServerSendParameter)
                Return _sendParameters
            End Get
            Set(value As List(Of clsServerSendParameter))
                _sendParameters = value
            End Set
        End Property

        Private _useEndOfTransmission As Boolean
        Public Property UseEndOfTransmission As Boolean
            Get
                Return _useEndOfTransmission
            End Get
            Set(value As Boolean)
                _useEndOfTransmission = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Both sequence lists start empty, but unlike SendParameters a setter given Nothing leaves
    ''' them Nothing.
    ''' </summary>
    Public Class ZebraSettings
        Private _modelNumber As String
        Private _serialNumber As String
        Private _scannerID As String

        Private _AcceptedSequence As New List(Of Integer)
        Private _RejectedSequence As New List(Of Integer)
        Private _PromptOnError As Boolean
        Private _HostAcknowledgement As Boolean


        Public Property AcceptedSequence As List(Of Integer)
            Get
                Return _AcceptedSequence
            End Get
            Set(value As List(Of Integer))
                _AcceptedSequence = value
            End Set
        End Property

        Public Property RejectedSequence As List(Of Integer)
            Get
                Return _RejectedSequence
            End Get
            Set(value As List(Of Integer))
                _RejectedSequence = value
            End Set
        End Property

        Public Property PromptOnError As Boolean
            Get
                Return _PromptOnError
            End Get
            Set(value As Boolean)
                _PromptOnError = value
            End Set
        End Property

        Public Property HostAcknowledgement As Boolean
            Get
                Return _HostAcknowledgement
            End Get
            Set(value As Boolean)
                _HostAcknowledgement = value
            End Set
        End Property

        Public Property ModelNumber As String
            Get
                Return _modelNumber
            End Get
            Set(value As String)
                _modelNumber = value
            End Set
        End Property

        Public Property SerialNumber As String
            Get
                Return _serialNumber
            End Get
            Set(value As String)
                _serialNumber = value
            End Set
        End Property

        Public Property ScannerID As String
            Get
                Return _scannerID
            End Get
            Set(value As String)
                _scannerID = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Gives _activities an empty list, so ActivitiesString and the Activity indexer, which read
    ''' the field directly, work before any load.
    ''' </summary>
    Sub New()
        _activities = New List(Of clsActivity)
    End Sub

    ''' <summary>
    ''' Returns True exactly when Active is True; the character plays no part in the result.
    ''' </summary>
    Public Function ProcessInput(ByVal pInput As Char) As Boolean

        If Active = True Then
            Return True
        End If
        Return False

    End Function

    ''' <summary>
    ''' While Active, passes each character to ProcessInput in order and returns True, even for an
    ''' empty string. When inactive, nothing is processed and the result is False.
    ''' </summary>
    Public Function ProcessPartialInput(pInput As String) As Boolean

        If Active = True Then
            'returning single chars to the top.
            For ii As Integer = 0 To pInput.Length - 1 Step 1
                ProcessInput(pInput(ii))
            Next
            Return True
        End If
        Return False

    End Function

    ''' <summary>
    ''' Passes the full scan to every activity in list order and joins their reports. SapInfoList is
    ''' passed on ByRef, so activities receive the caller's list. When inactive, the list comes back
    ''' empty. If an activity throws, the exception goes to MLog and the function ends without
    ''' reaching Return, so the caller gets Nothing rather than the partial results.
    ''' </summary>
    Function ProcessCompeleteScan(pScan As String, Optional ByRef SapInfoList As List(Of FormInput.SapInfos) = Nothing) As List(Of ExecuteReport)

        Dim results As New List(Of ExecuteReport)

        Try
            If Active = True Then
                For ii As Integer = 0 To Activities.Count - 1 Step 1
                    results.AddRange(Activities(ii).TransferInputToTransactions(pScan, SapInfoList))
                Next
            End If
            Return results
        Catch ex As Exception
            MLog(ex, "ProcessCompeleteScan")
        End Try
    End Function
End Class
