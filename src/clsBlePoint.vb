' Describes a BLE point with a name, a time period, a distance, and links to beacons and
' PowerShell scripts, and inherits from XmlObject. The XML attributes keep the linked objects out
' of serialization and write their GUID lists instead. Before saving, callers run ConvertBeacons
' and ConvertPowershellScripts to rebuild the GUID lists from the objects. After loading,
' AssociateBeaconsGuids and AssociatePowershellScriptGuids resolve the GUIDs back into objects,
' and the string properties render the linked objects' names for display.
Imports System.ComponentModel
Imports System.Text
Imports System.Xml.Serialization

''' <summary>
''' Class used in BLE to Communicate
''' </summary>
Public Class clsBlePoint
    Inherits XmlObject(Of clsBlePoint)

#Region "Attributes"

    'public property
    Private _blePointName As String
    Private _periodOfTime As Integer    'per seconds
    Private _distance As Integer        'per meters

    'beacons
    Private _beaconGuids As New List(Of Guid)
    ''' <summary>
    ''' This list does not update _beaconGuids by itself; the Associate and Convert methods below
    ''' move data between the two lists.
    ''' </summary>
    Private _beacons As New List(Of clsBeacon)

    'scripts
    Private _powershellScriptGuids As New List(Of Guid)
    Private _powershellScripts As New List(Of clsScript)

#End Region

#Region "Properties"

#Region "Public Properties"
    <DisplayName("BlePoint Name")>
    Public Property BlePointName() As String
        Get
            Return _blePointName
        End Get
        Set(value As String)
            _blePointName = value
        End Set
    End Property

    <DisplayName("Period of Time Seconds")>
    Public Property PeriodOfTime() As Integer
        Get
            Return _periodOfTime
        End Get
        Set(value As Integer)
            _periodOfTime = value
        End Set
    End Property

    <DisplayName("Distance Meter")>
    Public Property Distance() As Integer
        Get
            Return _distance
        End Get
        Set(value As Integer)
            _distance = value
        End Set
    End Property

    ''' <summary>
    ''' Each entry is written as a Beacons element holding one GUID element. Assigning Nothing here
    ''' makes ConvertBeacons and AssociateBeaconsGuids throw, since both use the list without a null
    ''' check.
    ''' </summary>
    <XmlArray("Beacons"), XmlArrayItem("GUID")>
    Public Property BeaconGUIDs() As List(Of Guid)
        Get
            Return _beaconGuids
        End Get
        Set(value As List(Of Guid))
            _beaconGuids = value
        End Set
    End Property

    <XmlIgnore()>
    Public Property Beacons() As List(Of clsBeacon)
        Get
            ' The list is recreated on demand, so callers never receive Nothing from this getter,
            ' even after the setter was given Nothing.
            If IsNothing(_beacons) Then
                _beacons = New List(Of clsBeacon)
            End If
            Return _beacons
        End Get
        Set(value As List(Of clsBeacon))
            _beacons = value
        End Set
    End Property

#End Region

    Public Sub AssociateBeaconsGuids()
        Dim BeaconArray As New List(Of clsBeacon)
        ' A GUID whose clsBeacon.Load returns Nothing is dropped, so GUIDs [A, B] with B
        ' unresolved give a one-item list; Load runs twice for each GUID that resolves.
        For i As Integer = 0 To _beaconGuids.Count - 1
            If Not IsNothing(clsBeacon.Load(_beaconGuids(i))) Then
                BeaconArray.Add(clsBeacon.Load(_beaconGuids(i)))
            End If
        Next
        ' This replaces the list rather than merging, so any beacons assigned earlier are
        ' discarded.
        _beacons = BeaconArray
    End Sub

    Public Sub ConvertBeacons()
        'convert Beacons into BeaconGUIDs for xmlserialization
        _beaconGuids.Clear()
        ' Nothing entries are skipped, so [beacon1, Nothing, beacon2] yields two GUIDs. Clearing
        ' first stops repeated calls from duplicating entries.
        For i As Integer = 0 To Beacons.Count - 1
            If Not IsNothing(Beacons(i)) Then
                _beaconGuids.Add(Beacons(i).GUID)
            End If
        Next
    End Sub

    ''' <summary>Hide Property</summary>
    <XmlIgnore()>
    Default Public Property Beacon(pIndex As Integer) As clsBeacon
        Get
            ' As the default indexer, point(0) returns the first beacon; an index outside 0 to
            ' Count - 1 throws ArgumentOutOfRangeException.
            Return Beacons.Item(pIndex)
        End Get
        Set(value As clsBeacon)
            Beacons.Item(pIndex) = value
        End Set
    End Property

    <DisplayName("Beacons")>
    Public Overloads ReadOnly Property BeaconString As String
        Get
            Dim s As New StringBuilder
            Dim res As String
            ' Appends each non-Nothing beacon's name followed by ", " and then trims the final two
            ' characters. For example, names A and B build "A, B, " and return "A, B". With no
            ' beacons the result is an empty string, because the trim needs at least two
            ' characters.
            For int2 As Integer = 0 To Beacons.Count - 1
                If Not IsNothing(Beacons.Item(int2)) Then
                    s.Append(Beacons.Item(int2).BeaconsName & ", ")
                End If
            Next
            res = s.ToString
            If res.Length >= 2 Then
                res = res.Substring(0, res.Length - 2)
            End If
            Return res
        End Get
    End Property

    <XmlArray("PowerShellScripts"), XmlArrayItem("GUID")>
    Public Property PowershellGuids() As List(Of Guid)
        Get
            Return _powershellScriptGuids
        End Get
        Set(value As List(Of Guid))
            _powershellScriptGuids = value
        End Set
    End Property

    ''' <summary>
    ''' Script GUIDs are resolved the same way as beacon GUIDs: unresolved GUIDs are dropped and the
    ''' whole script list is replaced.
    ''' </summary>
    Public Sub AssociatePowershellScriptGuids()
        Dim PowershellScriptArray As New List(Of clsScript)
        For i As Integer = 0 To _powershellScriptGuids.Count - 1
            If Not IsNothing(clsScript.Load(_powershellScriptGuids(i))) Then
                PowershellScriptArray.Add(clsScript.Load(_powershellScriptGuids(i)))
            End If
        Next
        _powershellScripts = PowershellScriptArray
    End Sub

    Public Sub ConvertPowershellScripts()
        'convert PowershellScripts into PowershellGuids for xmlserialization
        _powershellScriptGuids.Clear()
        ' Nothing entries are skipped. The GUID list is cleared first, so repeated calls do not
        ' duplicate entries.
        For i As Integer = 0 To PowershellScripts.Count - 1
            If Not IsNothing(PowershellScripts(i)) Then
                _powershellScriptGuids.Add(PowershellScripts(i).GUID)
            End If
        Next
    End Sub

    <XmlIgnore()>
    Public Property PowershellScripts() As List(Of clsScript)
        Get
            If IsNothing(_powershellScripts) Then
                _powershellScripts = New List(Of clsScript)
            End If
            Return _powershellScripts
        End Get
        Set(value As List(Of clsScript))
            _powershellScripts = value
        End Set
    End Property

    ''' <summary>
    ''' This is not the default property, so it is reached by name, as PowershellScript(0); the same
    ''' index range rule applies as for the beacon indexer.
    ''' </summary>
    Public Property PowershellScript(pIndex As Integer) As clsScript
        Get
            Return PowershellScripts.Item(pIndex)
        End Get
        Set(value As clsScript)
            PowershellScripts.Item(pIndex) = value
        End Set
    End Property

    ''' <summary>Hide Property</summary>
    <Browsable(False)>
    Public Overloads ReadOnly Property PowershellScriptString As String
        Get
            Dim s As New StringBuilder
            Dim res As String
            ' Builds the comma-separated list of script names with the same trailing-separator
            ' trim as BeaconString, giving an empty string when there are no scripts.
            For int2 As Integer = 0 To PowershellScripts.Count - 1
                If Not IsNothing(PowershellScripts.Item(int2)) Then
                    s.Append(PowershellScripts.Item(int2).PowerShellScriptName & ", ")
                End If
            Next
            res = s.ToString
            If res.Length >= 2 Then
                res = res.Substring(0, res.Length - 2)
            End If
            Return res
        End Get
    End Property

#End Region

End Class
