' Holds one activity's name together with the transactions, triggers, barcodes and BLE points
' attached to it. It routes scanned input either to a matching command barcode's scripts or to
' every attached transaction. Each attached kind is kept twice: a GUID list that XmlSerializer
' writes as an array, and an object list marked XmlIgnore. The Convert methods fill a GUID list
' from its object list, and the Associate methods rebuild an object list by loading each GUID, so
' both must run around serialization for the objects to survive a round trip. Parameter values
' come from the SapInfos list passed in by the caller.
Imports System.ComponentModel
Imports System.Text
Imports System.Xml.Serialization
Imports ScanTX.FormInput


Public Class clsActivity
    Inherits XmlObject(Of clsActivity)

    ''' <summary>
    ''' Two Nothing operands are equal, and exactly one Nothing is unequal. Otherwise the name,
    ''' Comment, GUID and the GUID sequences of transactions, triggers and barcodes must all match;
    ''' BLE points are not compared. Because And is used rather than AndAlso, every comparison runs
    ''' even after one has already failed.
    ''' </summary>
    Public Shared Operator =(pActivity1 As clsActivity, pActivity2 As clsActivity) As Boolean

        If IsNothing(pActivity1) And IsNothing(pActivity2) Then
            Return True
        End If
        If IsNothing(pActivity1) Then
            Return False
        End If
        If IsNothing(pActivity2) Then
            Return False
        End If
        If pActivity1.ActivityName = pActivity2.ActivityName And
                        pActivity1.Comment = pActivity2.Comment And
                        pActivity1.GUID = pActivity2.GUID And
                        SameGuids(pActivity1.Transactions, pActivity2.Transactions, Function(x) x.GUID) And
                        SameGuids(pActivity1.Triggers, pActivity2.Triggers, Function(x) x.GUID) And
                        SameGuids(pActivity1.Barcodes, pActivity2.Barcodes, Function(x) x.GUID) Then
            Return True
        Else
            Return False
        End If
    End Operator

    Public Shared Operator <>(pActivity1 As clsActivity, pActivity2 As clsActivity) As Boolean
        Return Not (pActivity1 = pActivity2)

    End Operator

    ''' <summary>
    ''' Compares two lists by their key GUIDs in order, so the same items in another order are
    ''' unequal. A Nothing element counts as Guid.Empty. Both lists must be non-Nothing; the callers
    ''' pass the collection properties, whose getters replace Nothing with an empty list.
    ''' </summary>
    Private Shared Function SameGuids(Of T As Class)(pList1 As List(Of T), pList2 As List(Of T), pKey As Func(Of T, Guid)) As Boolean
        Return pList1.Select(Function(x) If(IsNothing(x), Guid.Empty, pKey(x))).SequenceEqual(
            pList2.Select(Function(x) If(IsNothing(x), Guid.Empty, pKey(x))))
    End Function

#Region "Activity"
    Private _activityName As String

    <DisplayName("Activity Name")>
    Public Property ActivityName As String
        Get
            Return _activityName
        End Get
        Set(value As String)
            _activityName = value
        End Set
    End Property
#End Region

#Region "Transaction"


    ''' <summary>
    ''' Serialized form of the attached transactions; it holds only GUIDs and is filled by
    ''' ConvertTransactions.
    ''' </summary>
    Private _transactionGuids As New List(Of Guid)

    <XmlArray("Transactions")>
    <XmlArrayItem("GUID")>
    Public Property TransactionGUIDs As List(Of Guid)
        Get
            Return _transactionGuids
        End Get
        Set(value As List(Of Guid))
            _transactionGuids = value
        End Set
    End Property

    ''' <summary>
    ''' Replaces the transaction objects with those loaded for each stored GUID, keeping GUID order.
    ''' A GUID for which clsTransaction.Load gives Nothing is dropped, so the object list can end up
    ''' shorter than the GUID list, and a later ConvertTransactions then loses that GUID as well.
    ''' </summary>
    Public Sub AssociateTransactionGuids()
        Dim newList As New List(Of clsTransaction)
        For i = 0 To _transactionGuids.Count - 1

            If Not IsNothing(clsTransaction.Load(_transactionGuids(i))) Then
                newList.Add(clsTransaction.Load(_transactionGuids(i)))
            End If
        Next

        _transactions = newList
    End Sub

    ''' <summary>
    ''' Rewrites the GUID list from the current transaction objects and skips Nothing entries; the
    ''' existing list is cleared in place rather than replaced.
    ''' </summary>
    Public Sub ConvertTransactions()
        _transactionGuids.Clear()
        For i = 0 To Transactions.Count - 1

            If Not IsNothing(Transactions(i)) Then
                _transactionGuids.Add(Transactions(i).GUID)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runtime transaction objects. XmlIgnore keeps them out of the XML, so after reading they only
    ''' come back through AssociateTransactionGuids.
    ''' </summary>
    Private _transactions As New List(Of clsTransaction)
    <XmlIgnore>
    Public Property Transactions As List(Of clsTransaction)
        Get
            If IsNothing(_transactions) Then
                _transactions = New List(Of clsTransaction)
            End If
            Return _transactions
        End Get
        Set(value As List(Of clsTransaction))
            _transactions = value
        End Set
    End Property

    ''' <summary>
    ''' Default indexer, so activity(i) reads or writes Transactions(i); an index outside 0 to Count
    ''' - 1 throws from the list.
    ''' </summary>
    <XmlIgnore>
    Default Public Property Transaction(pIndex As Integer) As clsTransaction
        Get
            Return Transactions(pIndex)
        End Get
        Set(value As clsTransaction)
            Transactions(pIndex) = value
        End Set
    End Property

    ''' <summary>
    ''' Joins the names of non-Nothing transactions with a comma and space, then cuts the trailing
    ''' separator. For names Pick and Pack the builder holds Pick, Pack, with a trailing separator,
    ''' and the result is Pick, Pack; with no transactions the result is an empty string.
    ''' </summary>
    <DisplayName("Transactions")>
    Public ReadOnly Property TransactionString As String
        Get
            Dim returnBuilder As New StringBuilder
            For i = 0 To Transactions.Count - 1

                If Not IsNothing(Transactions(i)) Then
                    returnBuilder.Append(Transactions(i).TransactionName + ", ")
                End If
            Next
            Dim ret = returnBuilder.ToString
            If ret.Length >= 2 Then ret = ret.Substring(0, ret.Length - 2)

            Return ret
        End Get
    End Property

    ''' <summary>
    ''' Command barcodes are checked first. The first barcode whose BarcodeValue equals the input
    ''' runs its scripts, and those reports are returned alone, so no transaction sees the input.
    ''' Otherwise each non-Nothing transaction interprets the input, and their reports are
    ''' concatenated in transaction order.
    ''' </summary>
    Public Function TransferInputToTransactions(pInput As String, ByRef SapInfoList As List(Of FormInput.SapInfos)) As List(Of ExecuteReport)

        Dim reportList As List(Of ExecuteReport)

        Dim retReportList As New List(Of ExecuteReport)

        For i = 0 To Barcodes.Count - 1

            If Barcodes(i).BarcodeValue = pInput Then

                reportList = processCommandBarcode(pInput, Barcodes(i), SapInfoList)
                Return reportList
            End If
        Next

        For i = 0 To Transactions.Count - 1
            If Not IsNothing(Transactions(i)) Then
                Dim parameterList As List(Of clsParameter) = Nothing

                ' Only the newest SapInfos entry supplies parameters here. When SapInfoList is
                ' Nothing, the transactions receive Nothing as their parameter list.
                If Not IsNothing(SapInfoList) Then
                    parameterList = SapInfoList.LastOrDefault.ParameterList
                End If

                retReportList.AddRange(Transactions(i).
                    InterpretFullInput(pInput, parameterList))


            End If
        Next
        Return retReportList

    End Function


    ''' <summary>
    ''' Builds one Hashtable of named values per script and runs the script with it. A barcode
    ''' without a script gives an empty list.
    ''' </summary>
    Private Function processCommandBarcode(ByVal pInput As String, commandBarcode As clsBarcode, ByRef SapInfoList As List(Of FormInput.SapInfos)) As List(Of ExecuteReport)


        ' Collects one information report per script run, in the barcode's script order.
        Dim retReportList As New List(Of ExecuteReport)

        ' A fresh Hashtable is built for every script, so values added for one script, including
        ' PathToOutputFile, never carry into the next.
        For Each powerShellscript In commandBarcode.PowershellScripts

            Dim parameterList As New Hashtable
            ' The first pass copies every parameter of the newest SapInfos entry. Hashtable.Add
            ' throws on a duplicate or Nothing key, and the empty Catch ignores it, so throughout
            ' this method the first value stored for a name wins and is never overwritten.
            If Not IsNothing(SapInfoList) AndAlso Not IsNothing(SapInfoList.LastOrDefault.ParameterList) Then
                For Each para In SapInfoList.LastOrDefault.ParameterList
                    Try
                        parameterList.Add(para.ParameterName, para.ParameterValue)
                    Catch
                    End Try
                Next
            End If

            If Not IsNothing(SapInfoList) AndAlso Not IsNothing(SapInfoList.LastOrDefault.ParameterList) Then
                For Each para In SapInfoList.LastOrDefault.ParameterList
                    For Each p In commandBarcode.Parameters
                        If p.ParameterName = para.ParameterName Then
                            Try
                                parameterList.Add(p.ParameterName, para.ParameterValue)
                            Catch

                            End Try
                        End If
                    Next

                Next
                ' The screen number and program of the newest entry decide which barcode
                ' parameters must be looked up in other entries.
                Dim sc As String = SapInfoList.LastOrDefault.ScreenNumber
                Dim Prog As String = SapInfoList.LastOrDefault.Program

                ' Selects barcode parameters bound to a different screen or program than the
                ' newest entry. A parameter qualifies if either value differs, and Or evaluates
                ' both sides.
                Dim NotRecentDynproParameters = commandBarcode.Parameters.FindAll(Function(x) x.ParameterDynpro <> sc Or x.ParameterProgram <> Prog)


                If Not IsNothing(NotRecentDynproParameters) Then
                    ' Searches every SapInfos entry in list order for a same-named value on the
                    ' parameter's own screen and program; Exit For stops at the first name match
                    ' inside that entry. For example, the newest entry is screen 100 of program P
                    ' and holds A=1, the barcode has parameter B bound to screen 200 of P, and an
                    ' earlier entry for screen 200 of P holds B=7, so the table ends with A=1 and
                    ' B=7.
                    For Each sapInfo As FormInput.SapInfos In SapInfoList
                        For Each paramDynpro In NotRecentDynproParameters
                            If paramDynpro.ParameterDynpro = sapInfo.ScreenNumber AndAlso paramDynpro.ParameterProgram = sapInfo.Program Then
                                For Each parameter2 In sapInfo.ParameterList
                                    If parameter2.ParameterName = paramDynpro.ParameterName Then
                                        Try
                                            parameterList.Add(paramDynpro.ParameterName, parameter2.ParameterValue)
                                        Catch

                                        End Try
                                        Exit For

                                    End If
                                Next
                            End If

                        Next

                    Next
                End If
            End If
            ' Passes the script's output path under the fixed key PathToOutputFile when one is
            ' set. This Add has no Try, so if a collected parameter already uses that name, the
            ' ArgumentException leaves the method.
            If Not String.IsNullOrEmpty(powerShellscript.PathToOutputFile) Then
                parameterList.Add("PathToOutputFile", powerShellscript.PathToOutputFile)
            End If

            ' Once ExecuteScript returns, a report marked successful with no error type is added,
            ' naming the input and the script.
            powerShellscript.ExecuteScript(powerShellscript.PathToPowerShellScript, parameterList, SapInfoList)
            Dim r = New ExecuteReport(True, ExecuteReport.ExecuteErrorType.None, ExecuteReport.ErrorType2.Information,
                                "Command Barcode " + pInput + " -> " + powerShellscript.PowerShellScriptName)
            retReportList.Add(r)

        Next
        Return retReportList


    End Function

#End Region

#Region "Trigger"


    ''' <summary>
    ''' Serialized trigger GUIDs, written as the Triggers array.
    ''' </summary>
    Private _triggerGuids As New List(Of Guid)

    <XmlArray("Triggers")>
    <XmlArrayItem("GUID")>
    Public Property TriggerGUIDs As List(Of Guid)
        Get
            Return _triggerGuids
        End Get
        Set(value As List(Of Guid))
            _triggerGuids = value
        End Set
    End Property

    ''' <summary>
    ''' Same load-and-drop behavior as AssociateTransactionGuids, using clsTrigger.Load.
    ''' </summary>
    Public Sub AssociateTriggerGuids()
        Dim newList As New List(Of clsTrigger)
        For i = 0 To _triggerGuids.Count - 1

            If Not IsNothing(clsTrigger.Load(_triggerGuids(i))) Then
                newList.Add(clsTrigger.Load(_triggerGuids(i)))
            End If
        Next

        _triggers = newList
    End Sub

    ''' <summary>
    ''' Clears and refills the trigger GUID list from non-Nothing triggers.
    ''' </summary>
    Public Sub ConvertTriggers()
        _triggerGuids.Clear()
        For i = 0 To Triggers.Count - 1

            If Not IsNothing(Triggers(i)) Then
                _triggerGuids.Add(Triggers(i).GUID)
            End If
        Next
    End Sub

#Region "Trigger Object"
    Private _triggers As New List(Of clsTrigger)
    <XmlIgnore>
    Public Property Triggers As List(Of clsTrigger)
        Get
            If IsNothing(_triggers) Then
                _triggers = New List(Of clsTrigger)
            End If
            Return _triggers
        End Get
        Set(value As List(Of clsTrigger))
            _triggers = value
        End Set
    End Property

    ''' <summary>
    ''' Indexed access into Triggers; unlike Transaction, it is not the default property.
    ''' </summary>
    Public Property Trigger(pIndex As Integer) As clsTrigger
        Get
            Return Triggers(pIndex)
        End Get
        Set(value As clsTrigger)
            Triggers(pIndex) = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Comma-separated trigger names, built the same way as TransactionString.
    ''' </summary>
    <DisplayName("Triggers")>
    Public ReadOnly Property TriggerString As String
        Get
            Dim ReturnBuilder As New StringBuilder
            For i = 0 To Triggers.Count - 1
                If Not IsNothing(Triggers(i)) Then
                    ReturnBuilder.Append(Triggers(i).TriggerName + ", ")
                End If
            Next
            Dim ret = ReturnBuilder.ToString
            If ret.Length >= 2 Then
                ret = ret.Substring(0, ret.Length - 2)
            End If
            Return ret
        End Get
    End Property

#End Region

#Region "Barcode"


    ''' <summary>
    ''' Serialized barcode GUIDs, written as the Barcodes array.
    ''' </summary>
    Private _barcodeGuids As New List(Of Guid)

    <XmlArray("Barcodes")>
    <XmlArrayItem("GUID")>
    Public Property BarcodeGUIDs As List(Of Guid)
        Get
            Return _barcodeGuids
        End Get
        Set(value As List(Of Guid))
            _barcodeGuids = value
        End Set
    End Property


    ''' <summary>
    ''' Loads each stored GUID through clsBarcode.Load and keeps only the ones that resolve, in
    ''' order.
    ''' </summary>
    Public Sub AssociateBarcodeGuids()
        Dim newList As New List(Of clsBarcode)
        For i = 0 To _barcodeGuids.Count - 1
            If Not IsNothing(clsBarcode.Load(_barcodeGuids(i))) Then
                newList.Add(clsBarcode.Load(_barcodeGuids(i)))
            End If
        Next
        _barcodes = newList

    End Sub

    ''' <summary>
    ''' Clears and refills the barcode GUID list from non-Nothing barcodes.
    ''' </summary>
    Public Sub ConvertBarcodes()
        _barcodeGuids.Clear()
        For i = 0 To Barcodes.Count - 1
            If Not IsNothing(Barcodes(i)) Then
                _barcodeGuids.Add(Barcodes(i).GUID)
            End If
        Next
    End Sub

    ''' <summary>
    ''' TransferInputToTransactions compares these barcodes against the scanned input in list order,
    ''' so when two share a value the earlier one wins.
    ''' </summary>
    Private _barcodes As New List(Of clsBarcode)
    <XmlIgnore>
    Public Property Barcodes As List(Of clsBarcode)
        Get
            If IsNothing(_barcodes) Then
                _barcodes = New List(Of clsBarcode)
            End If
            Return _barcodes
        End Get
        Set(value As List(Of clsBarcode))
            _barcodes = value
        End Set
    End Property

    Public Property Barcode(pIndex As Integer) As clsBarcode
        Get
            Return Barcodes(pIndex)
        End Get
        Set(value As clsBarcode)
            Barcodes(pIndex) = value
        End Set
    End Property
    ''' <summary>
    ''' Comma-separated barcode names, with the trailing separator cut as in TransactionString.
    ''' </summary>
    <DisplayName("Barcodes")>
    Public ReadOnly Property BarcodeString As String
        Get
            Dim ReturnBuilder As New StringBuilder
            For i = 0 To Barcodes.Count - 1

                If Not IsNothing(Barcodes(i)) Then
                    ReturnBuilder.Append(Barcodes(i).BarcodeName + ", ")
                End If
            Next
            Dim ret = ReturnBuilder.ToString
            If ret.Length >= 2 Then
                ret = ret.Substring(0, ret.Length - 2)
            End If

            Return ret
        End Get
    End Property


#End Region

#Region "Bluetooth Low Energy"

    ''' <summary>
    ''' Same load-and-drop behavior as the other Associate methods, using clsBlePoint.Load.
    ''' </summary>
    Public Sub AssociateBlePointGuids()
        Dim newList As New List(Of clsBlePoint)
        For i = 0 To _blepointGuids.Count - 1
            If Not IsNothing(clsBlePoint.Load(_blepointGuids(i))) Then
                newList.Add(clsBlePoint.Load(_blepointGuids(i)))
            End If
        Next

        _blepoints = newList
    End Sub

    ''' <summary>
    ''' Clears and refills the BLE point GUID list from non-Nothing BLE points.
    ''' </summary>
    Public Sub ConvertBleponts()
        _blepointGuids.Clear()
        For i = 0 To Blepoints.Count - 1
            If Not IsNothing(Blepoints(i)) Then
                _blepointGuids.Add(Blepoints(i).GUID)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Runtime BLE point objects, not serialized and not part of activity equality.
    ''' </summary>
    Private _blepoints As New List(Of clsBlePoint)
#Region "Blepoint Oject"
    <XmlIgnore>
    Public Property Blepoints As List(Of clsBlePoint)
        Get
            If IsNothing(_blepoints) Then
                _blepoints = New List(Of clsBlePoint)
            End If
            Return _blepoints
        End Get
        Set(value As List(Of clsBlePoint))
            _blepoints = value
        End Set
    End Property

    Public Property Blepoint(pIndex As Integer) As clsBlePoint
        Get
            Return Blepoints(pIndex)
        End Get
        Set(value As clsBlePoint)
            Blepoints(pIndex) = value
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Serialized BLE point GUIDs, written under the element BlePoints. The property name Blepoint
    ''' is shared with the indexed accessor above, and the two are told apart by their parameter
    ''' lists.
    ''' </summary>
    Private _blepointGuids As New List(Of Guid)
    <XmlArray("BlePoints")>
    <XmlArrayItem("GUID")>
    Public Property Blepoint As List(Of Guid)
        Get
            Return _blepointGuids
        End Get
        Set(value As List(Of Guid))
            _blepointGuids = value
        End Set
    End Property

    ''' <summary>
    ''' Comma-separated BLE point names, built the same way as the other name summaries.
    ''' </summary>
    <DisplayName("BlePoints")>
    Public ReadOnly Property BlepointString As String
        Get
            Dim ReturnBuilder As New StringBuilder
            For i = 0 To Blepoints.Count - 1

                If Not IsNothing(Blepoints(i)) Then
                    ReturnBuilder.Append(Blepoints(i).BlePointName + ", ")
                End If
            Next
            Dim ret = ReturnBuilder.ToString
            If ret.Length >= 2 Then
                ret = ret.Substring(0, ret.Length - 2)
            End If
            Return ret
        End Get
    End Property

#End Region

End Class
