Imports System.ComponentModel

''' <summary>
''' Holds the identity fields of a beacon together with its last measured signal values.
''' </summary>
Public Class clsBeacon
    Inherits XmlObject(Of clsBeacon)

    ''' <summary>
    ''' Every field gets an explicit start value, so a new beacon never has a Nothing name.
    ''' </summary>
    Public Sub New()
        Me.UUID = Guid.Empty
        Me.Major = 0
        Me.Minor = 0
        Me.TxPower = 0
        Me.Distance = 0.0
        Me.Rssi = 0
        ' TimeStamp starts at creation time until the beacon is seen.
        Me.TimeStamp = DateTime.Now()
        Me.BeaconsName = ""
        Me.CompanyID = 0
    End Sub

    ''' <summary>
    ''' Gets or sets the name of the beacon.
    ''' </summary>
    <DisplayName("Beacon Name")>
    Public Property BeaconsName() As String

    ''' <summary>
    ''' Gets or sets the manufacturer identifier of the beacon. Read <a href="https://www.bluetooth.com/specifications/assigned-numbers/company-identifiers">this</a> for more information. 
    ''' </summary>
    <DisplayName("Company ID")>
    Public Property CompanyID() As Integer

    ''' <summary>
    ''' Gets or sets the manufacturer-defined identifier of the beacon.
    ''' </summary>
    Public Property UUID() As Guid

    ''' <summary>
    ''' Gets or sets the major identifier of the beacon.
    ''' </summary>
    <DisplayName("Major")>
    Public Property Major() As Integer

    ''' <summary>
    ''' Gets or sets the minor identifier of the beacon.
    ''' </summary>
    <DisplayName("Minor")>
    Public Property Minor() As Integer

    ''' <summary>
    ''' Gets or sets the signal strength of the beacon at one meter in dBm.
    ''' </summary>
    <Browsable(False)>
    Public Property TxPower() As Integer

    ''' <summary>
    ''' Approximate distance of the beacon in meters.
    ''' </summary>
    <Browsable(False)>
    Public Property Distance() As Double

    ''' <summary>
    ''' Gets or sets the received signal strength indicator of the beacon.
    ''' </summary>
    <Browsable(False)>
    Public Property Rssi() As Integer

    ''' <summary>
    ''' Gets or sets the last time the beacon was seen.
    ''' </summary>
    <Browsable(False)>
    Public Property TimeStamp() As DateTime
    ''' <summary>
    ''' Unknown is the first member, so an unset zone is Unknown.
    ''' </summary>
    Public Enum ProximityZones
        ''' <summary>
        ''' Proximity unknown
        ''' </summary>
        Unknown
        ''' <summary>
        ''' Immediate
        ''' </summary>
        Immediate
        ''' <summary>
        ''' Near
        ''' </summary>
        Near
        ''' <summary>
        ''' Far
        ''' </summary>
        Far
    End Enum
End Class
