' Describes one scannable barcode: its name, its symbology, the value matched against scanned
' input, and the parameters and scripts attached to it. Parameters and scripts follow the
' activity's pattern: GUID lists are what XmlSerializer writes, and object lists are XmlIgnore.
' The Convert methods copy objects to GUIDs before saving, and the Associate methods load objects
' back by GUID after reading. BarcodeTypeString shows the enum held in BarcodeType as editable
' text for designer views that honor DisplayName and Browsable.
Imports System.ComponentModel
Imports System.Text
Imports System.Xml.Serialization

Public Class clsBarcode
    Inherits XmlObject(Of clsBarcode)

    ''' <summary>
    ''' All is the first member, so a new barcode's type starts as All until it is set.
    ''' </summary>
    Public Enum BarcodeTypes
        All
        Code39
        Code128
        CodeQR2D
    End Enum


#Region "MainAttribute"
    Private _barcodeName As String

    <DisplayName("Barcode Name")>
    Public Property BarcodeName As String
        Get
            Return _barcodeName
        End Get
        Set(value As String)
            _barcodeName = value
        End Set
    End Property

    Private _barcodeType As clsBarcode.BarcodeTypes

    <Browsable(False)>
    Public Property BarcodeType As clsBarcode.BarcodeTypes
        Get
            Return _barcodeType
        End Get
        Set(value As clsBarcode.BarcodeTypes)
            _barcodeType = value
        End Set
    End Property

    ''' <summary>
    ''' Text view of BarcodeType. The setter uses Enum.TryParse, so text naming no member is ignored
    ''' and the previous type stays. Numeric text also parses, so 2 sets Code128.
    ''' </summary>
    <DisplayName("Type")>
    Public Property BarcodeTypeString As String
        Get
            Return _barcodeType.ToString
        End Get
        Set(value As String)
            Dim enumText As clsBarcode.BarcodeTypes
            If [Enum].TryParse(value, enumText) = True Then
                _barcodeType = enumText
            End If

        End Set
    End Property

    Private _barcodeValue As String

    ''' <summary>
    ''' Compared with = against the whole scanned input in TransferInputToTransactions, so a match
    ''' selects this barcode's scripts instead of the transactions.
    ''' </summary>
    <DisplayName("Barcode Value")>
    Public Property BarcodeValue As String
        Get
            Return _barcodeValue
        End Get
        Set(value As String)
            _barcodeValue = value
        End Set
    End Property

#End Region

#Region "Parameter"
    ''' <summary>
    ''' Serialized parameter GUIDs, written as the Parameters array.
    ''' </summary>
    Private _parameterGuids As New List(Of Guid)

    <XmlArray("Parameters")>
    <XmlArrayItem("GUID")>
    Public Property ParameterGUIDs As List(Of Guid)
        Get
            Return _parameterGuids
        End Get
        Set(value As List(Of Guid))
            _parameterGuids = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds Parameters in GUID order from clsParameter.Load; GUIDs that load as Nothing are
    ''' left out.
    ''' </summary>
    Public Sub AssociateParameterGuids()
        Dim newList As New List(Of clsParameter)
        For i = 0 To _parameterGuids.Count - 1

            If Not IsNothing(clsParameter.Load(_parameterGuids(i))) Then
                newList.Add(clsParameter.Load(_parameterGuids(i)))
            End If
        Next

        _parameters = newList
    End Sub

    ''' <summary>
    ''' Clears and refills the parameter GUID list from non-Nothing parameters.
    ''' </summary>
    Public Sub ConvertParameters()
        _parameterGuids.Clear()
        For i = 0 To Parameters.Count - 1

            If Not IsNothing(Parameters(i)) Then
                _parameterGuids.Add(Parameters(i).GUID)
            End If
        Next
    End Sub

    ''' <summary>
    ''' processCommandBarcode reads the names, screens and programs of these parameters to pick
    ''' values from the SapInfos entries.
    ''' </summary>
    Private _parameters As New List(Of clsParameter)
    <XmlIgnore>
    Public Property Parameters As List(Of clsParameter)
        Get
            If IsNothing(_parameters) Then
                _parameters = New List(Of clsParameter)
            End If
            Return _parameters
        End Get
        Set(value As List(Of clsParameter))
            _parameters = value
        End Set
    End Property


    ''' <summary>
    ''' Default indexer over Parameters; an index outside the list throws.
    ''' </summary>
    <XmlIgnore>
    Default Public Property Parameter(pIndex As Integer) As clsParameter
        Get
            Return Parameters(pIndex)
        End Get
        Set(value As clsParameter)
            Parameters(pIndex) = value
        End Set
    End Property


    ''' <summary>
    ''' Parameter names joined with a comma and space, with the trailing separator removed; the
    ''' result is empty when there are none.
    ''' </summary>
    <DisplayName("Parameters")>
    Public ReadOnly Property ParameterString As String

        Get
            Dim ReportBuilder As New StringBuilder
            For i = 0 To Parameters.Count - 1

                If Not IsNothing(Parameters(i)) Then
                    ReportBuilder.Append(Parameters(i).ParameterName + ", ")
                End If
            Next
            Dim ret = ReportBuilder.ToString
            If ret.Length >= 2 Then
                ret = ret.Substring(0, ret.Length - 2)
            End If

            Return ret
        End Get
    End Property

#End Region

#Region "PowerShell"
    ''' <summary>
    ''' Serialized as the PowerShellScripts array of GUID items.
    ''' </summary>
    Private _powershellScriptGuids As New List(Of Guid)

    <XmlArray("PowerShellScripts")>
    <XmlArrayItem("GUID")>
    Public Property PowershellGuids As List(Of Guid)
        Get
            Return _powershellScriptGuids
        End Get
        Set(value As List(Of Guid))
            _powershellScriptGuids = value
        End Set
    End Property

    ''' <summary>
    ''' Loads each GUID through clsScript.Load and drops unresolved ones, so the scripts
    ''' processCommandBarcode runs can be fewer than the stored GUIDs.
    ''' </summary>
    Public Sub AssociatePowershellScriptGuids()
        Dim newList As New List(Of clsScript)
        For i = 0 To _powershellScriptGuids.Count - 1

            If Not IsNothing(clsScript.Load(_powershellScriptGuids(i))) Then
                newList.Add(clsScript.Load(_powershellScriptGuids(i)))
            End If
        Next

        _powershellScripts = newList
    End Sub

    ''' <summary>
    ''' Clears and refills the script GUID list from non-Nothing scripts.
    ''' </summary>
    Public Sub ConvertPowershellScripts()
        _powershellScriptGuids.Clear()
        For i = 0 To PowershellScripts.Count - 1

            If Not IsNothing(PowershellScripts(i)) Then
                _powershellScriptGuids.Add(PowershellScripts(i).GUID)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runtime script objects. processCommandBarcode runs them in this order and builds a separate
    ''' parameter table for each.
    ''' </summary>
    Private _powershellScripts As New List(Of clsScript)
    <XmlIgnore>
    Public Property PowershellScripts As List(Of clsScript)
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

    Public Property PowershellScript(pIndex As Integer) As clsScript
        Get
            Return PowershellScripts(pIndex)
        End Get
        Set(value As clsScript)
            PowershellScripts(pIndex) = value
        End Set
    End Property


    ''' <summary>
    ''' Script names joined like the other summaries, but hidden from designer views by
    ''' Browsable(False).
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property PowershellScriptString As String

        Get
            Dim ReportBuilder As New StringBuilder
            For i = 0 To PowershellScripts.Count - 1
                If Not IsNothing(PowershellScripts(i)) Then
                    ReportBuilder.Append(PowershellScripts(i).PowerShellScriptName + ", ")
                End If
            Next
            Dim ret = ReportBuilder.ToString
            If ret.Length >= 2 Then ret = ret.Substring(0, ret.Length - 2)

            Return ret
        End Get
    End Property

#End Region
End Class
