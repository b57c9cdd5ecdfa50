' Stores one XmlListsDB object as an XML file in a fixed subfolder of the user's roaming
' application-data folder, using XmlSerializer. The constructor creates the folder and, when the
' file is missing, writes one with empty lists, so later calls to SaveXmlDocument and
' LoadXmlDocument find it. Both report a missing file with a message box rather than an exception.
' XmlListsDB is the serialized root: a set of typed lists whose getters create an empty list on
' demand.
Imports System.IO
Imports System.Xml.Serialization

Public Class XmlDocumentDB
    Private _xmlListsDB As XmlListsDB
    ''' <summary>
    ''' documentPath is built in the constructor from root and this name; both are field
    ''' initializers, so they are set before the body of New runs.
    ''' </summary>
    Private documentName As String = "XmlDocumentTX.xml"
    Private root As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "TELMEDOR.biz", "ScanTX", "XML")
    Private documentPath As String = ""

    ''' <summary>
    ''' An existing file is left untouched, so saved data survives new instances. A failure creating
    ''' the folder or the first file is shown in a message box and swallowed, and later saves and
    ''' loads on that instance then report the database as missing.
    ''' </summary>
    Sub New()
        documentPath = Path.Combine(root, documentName)
        Try
            If Not Directory.Exists(root) Then
                Directory.CreateDirectory(root)
            End If
            If Not File.Exists(documentPath) Then
                _xmlListsDB = New XmlListsDB
                Using stream As FileStream = New FileStream(documentPath, FileMode.Create, FileAccess.Write)
                    Dim serializer As XmlSerializer = New XmlSerializer(GetType(XmlListsDB))
                    serializer.Serialize(stream, _xmlListsDB)
                    stream.Close()
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show("Errror: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes only when the file already exists; FileMode.Create truncates it, so the serialized
    ''' pXmlListsDB replaces the whole file. Serialization errors are not caught here.
    ''' </summary>
    Public Sub SaveXmlDocument(pXmlListsDB As XmlListsDB)
        If File.Exists(documentPath) Then
            Using stream As FileStream = New FileStream(documentPath, FileMode.Create, FileAccess.Write)
                Dim serializer As XmlSerializer = New XmlSerializer(GetType(XmlListsDB))
                serializer.Serialize(stream, pXmlListsDB)
                stream.Close()
            End Using
        Else
            MessageBox.Show("Error: Database not found.")
        End If
    End Sub

    ''' <summary>
    ''' Returns a new object graph read from disk on each call, or Nothing when the file is missing;
    ''' deserialization errors from a damaged file reach the caller.
    ''' </summary>
    Public Function LoadXmlDocument() As XmlListsDB
        ' Cleared first so the field holds no data from an earlier load when this one fails.
        _xmlListsDB = Nothing
        If File.Exists(documentPath) Then
            Using stream As FileStream = New FileStream(documentPath, FileMode.Open, FileAccess.Read)
                Dim serializer As XmlSerializer = New XmlSerializer(GetType(XmlListsDB))
                _xmlListsDB = serializer.Deserialize(stream)
                stream.Close()
            End Using
            Return _xmlListsDB
        Else
            MessageBox.Show("Error: Database not found.")
        End If
        Return Nothing
    End Function
End Class

''' <summary>
''' Root object serialized by XmlDocumentDB. By default XmlSerializer uses the class and public
''' property names as element names, so renaming a property such as SapGonfigs changes the XML
''' layout, and existing files would no longer fill that list.
''' </summary>
Public Class XmlListsDB

    ''' <summary>
    ''' The first eleven lists start empty; the last five start as Nothing and are created by their
    ''' getters on first access.
    ''' </summary>
    Private _sapConfigList As New List(Of Sap.SapConfig)
    Private _scanners As New List(Of clsScanner)
    Private _activities As New List(Of clsActivity)
    Private _transaction As New List(Of clsTransaction)
    Private _triggers As New List(Of clsTrigger)
    Private _barcodes As New List(Of clsBarcode)
    Private _blepoints As New List(Of clsBlePoint)
    Private _batchinputs As New List(Of clsBatchInput)
    Private _guiscriptings As New List(Of clsGuiScripting)
    Private _powershellscripts As New List(Of clsScript)
    Private _parameters As New List(Of clsParameter)
    Private _beacons As List(Of clsBeacon)
    Private _webscripts As List(Of clsWebScript)
    Private _controlelements As List(Of clsControlElement)
    Private _settings As List(Of clsSettings)
    Private _configparameterList As List(Of clsConfigParameter)

    Public Property SapGonfigs() As List(Of Sap.SapConfig)
        Get
            ' Each getter replaces Nothing with a new empty list, so readers and the serializer
            ' never see Nothing, even after a setter was given Nothing.
            If IsNothing(_sapConfigList) Then _sapConfigList = New List(Of Sap.SapConfig)
            Return _sapConfigList
        End Get
        Set(ByVal value As List(Of Sap.SapConfig))
            ' The setter keeps the caller's list itself, so later changes to that list show up
            ' here and are saved with it.
            _sapConfigList = value
        End Set
    End Property

    Public Property Scanners() As List(Of clsScanner)
        Get
            If IsNothing(_scanners) Then _scanners = New List(Of clsScanner)
            Return _scanners
        End Get
        Set(ByVal value As List(Of clsScanner))
            _scanners = value
        End Set
    End Property

    Public Property Activities() As List(Of clsActivity)
        Get
            If IsNothing(_activities) Then _activities = New List(Of clsActivity)
            Return _activities
        End Get
        Set(ByVal value As List(Of clsActivity))
            _activities = value
        End Set
    End Property

    ''' <summary>
    ''' The field is named _transaction, but the XML element follows the property name Transactions.
    ''' </summary>
    Public Property Transactions() As List(Of clsTransaction)
        Get
            If IsNothing(_transaction) Then _transaction = New List(Of clsTransaction)
            Return _transaction
        End Get
        Set(ByVal value As List(Of clsTransaction))
            _transaction = value
        End Set
    End Property

    Public Property Triggers() As List(Of clsTrigger)
        Get
            If IsNothing(_triggers) Then _triggers = New List(Of clsTrigger)
            Return _triggers
        End Get
        Set(ByVal value As List(Of clsTrigger))
            _triggers = value
        End Set
    End Property

    Public Property Barcodes() As List(Of clsBarcode)
        Get
            If IsNothing(_barcodes) Then _barcodes = New List(Of clsBarcode)
            Return _barcodes
        End Get
        Set(ByVal value As List(Of clsBarcode))
            _barcodes = value
        End Set
    End Property

    Public Property BlePoints() As List(Of clsBlePoint)
        Get
            If IsNothing(_blepoints) Then _blepoints = New List(Of clsBlePoint)
            Return _blepoints
        End Get
        Set(ByVal value As List(Of clsBlePoint))
            _blepoints = value
        End Set
    End Property

    Public Property BatchInputs() As List(Of clsBatchInput)
        Get
            If IsNothing(_batchinputs) Then _batchinputs = New List(Of clsBatchInput)
            Return _batchinputs
        End Get
        Set(ByVal value As List(Of clsBatchInput))
            _batchinputs = value
        End Set
    End Property

    Public Property GuiScriptings() As List(Of clsGuiScripting)
        Get
            If IsNothing(_guiscriptings) Then _guiscriptings = New List(Of clsGuiScripting)
            Return _guiscriptings
        End Get
        Set(ByVal value As List(Of clsGuiScripting))
            _guiscriptings = value
        End Set
    End Property

    Public Property PowerShellScripts() As List(Of clsScript)
        Get
            If IsNothing(_powershellscripts) Then _powershellscripts = New List(Of clsScript)
            Return _powershellscripts
        End Get
        Set(ByVal value As List(Of clsScript))
            _powershellscripts = value
        End Set
    End Property

    Public Property Parameters() As List(Of clsParameter)
        Get
            If IsNothing(_parameters) Then _parameters = New List(Of clsParameter)
            Return _parameters
        End Get
        Set(ByVal value As List(Of clsParameter))
            _parameters = value
        End Set
    End Property

    Public Property Beacons() As List(Of clsBeacon)
        Get
            ' _beacons has no initializer, so the first read creates and stores the list; after
            ' that the same instance is returned.
            If IsNothing(_beacons) Then _beacons = New List(Of clsBeacon)
            Return _beacons
        End Get
        Set(ByVal value As List(Of clsBeacon))
            _beacons = value
        End Set
    End Property

    Public Property WebScripts() As List(Of clsWebScript)
        Get
            If IsNothing(_webscripts) Then _webscripts = New List(Of clsWebScript)
            Return _webscripts
        End Get
        Set(ByVal value As List(Of clsWebScript))
            _webscripts = value
        End Set
    End Property

    Public Property ControlElements() As List(Of clsControlElement)
        Get
            If IsNothing(_controlelements) Then _controlelements = New List(Of clsControlElement)
            Return _controlelements
        End Get
        Set(ByVal value As List(Of clsControlElement))
            _controlelements = value
        End Set
    End Property

    Public Property Settings() As List(Of clsSettings)
        Get
            If IsNothing(_settings) Then _settings = New List(Of clsSettings)
            Return _settings
        End Get
        Set(ByVal value As List(Of clsSettings))
            _settings = value
        End Set
    End Property

    ''' <summary>
    ''' As with the other lists, reading this property on a fresh instance yields an empty list,
    ''' which XmlSerializer writes as an empty element rather than leaving it out.
    ''' </summary>
    Public Property ConfigparameterList() As List(Of clsConfigParameter)
        Get
            If IsNothing(_configparameterList) Then _configparameterList = New List(Of clsConfigParameter)
            Return _configparameterList
        End Get
        Set(ByVal value As List(Of clsConfigParameter))
            _configparameterList = value
        End Set
    End Property

End Class
