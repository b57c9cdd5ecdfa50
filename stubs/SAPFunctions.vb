' Stand-in for the SAP RFC ActiveX control "SAP.Functions" (the function-module collection of SAP's
' RFC library, with its logon Connection): a host program, not rebuilt here. It holds the members
' ScanTX calls, knows the function modules RFC_PING and CALL_TRANSACTION_FROM_TABLE and writes each
' call it receives to standard output (through SapStandIn).
Namespace SAPFunctionsOCX
    <Runtime.InteropServices.ProgId("SAP.Functions")>
    Public Class SAPFunctions
        Private ReadOnly _functions As New Dictionary(Of String, SAPFunction)

        Public Property Connection As Object = New SAPFunctionsOCX.Connection

        Public Sub New()
            SapStandIn.Print("CreateObject(""SAP.Functions"")")
        End Sub

        ''' <summary>
        ''' Nothing for an unknown function module or without a logged-on connection.
        ''' </summary>
        Public Function Add(pName As String) As Object
            Dim result As SAPFunction = Nothing
            If (pName = "RFC_PING" OrElse pName = "CALL_TRANSACTION_FROM_TABLE") AndAlso DirectCast(Connection, SAPFunctionsOCX.Connection).LoggedOn Then
                result = New SAPFunction(pName, Connection)
                _functions(pName) = result
            End If
            SapStandIn.Print("SAP.Functions.Add(""" & pName & """) -> " & If(result Is Nothing, "Nothing", pName))
            Return result
        End Function

        Public Sub Remove(pName As String)
            SapStandIn.Print("SAP.Functions.Remove(""" & pName & """)")
            _functions.Remove(pName)
        End Sub
    End Class

    Public Class Connection
        ''' <summary>
        ''' The SAP Logon entry the interactive logon answers with: user, password, client, system
        ''' number, application server, language.
        ''' </summary>
        Public Shared LogonEntry As String()

        Public Property User As String = ""
        Public Property Password As String = ""
        Public Property Client As String = ""
        Public Property SystemNumber As String = ""
        Public Property ApplicationServer As String = ""
        Public Property Language As String = ""
        Public Property Destination As String = ""
        Public Property GatewayHost As String = ""
        Public Property GatewayService As String = ""
        Public Property GroupName As String = ""
        Public Property GroupSelection As String = ""
        Public Property HostName As String = ""
        Public Property MessageServer As String = ""
        Public Property SAPRouter As String = ""
        Public Property [System] As String = ""
        Public Property SystemId As String = ""
        Friend LoggedOn As Boolean

        ''' <summary>
        ''' Succeeds only when user, password, client, system number, application server and
        ''' language are filled. Without silent, fields left empty are taken from LogonEntry.
        ''' </summary>
        Public Function Logon(pWindow As Object, pSilent As Boolean) As Boolean
            If Not pSilent AndAlso LogonEntry IsNot Nothing Then
                If User = "" Then User = LogonEntry(0)
                If Password = "" Then Password = LogonEntry(1)
                If Client = "" Then Client = LogonEntry(2)
                If SystemNumber = "" Then SystemNumber = LogonEntry(3)
                If ApplicationServer = "" Then ApplicationServer = LogonEntry(4)
                If Language = "" Then Language = LogonEntry(5)
            End If
            LoggedOn = {User, Password, Client, SystemNumber, ApplicationServer, Language}.All(Function(x) Not String.IsNullOrWhiteSpace(x))
            SapStandIn.Print($"SAP.Functions.Connection.Logon({pWindow}, {pSilent}) user={User} password={New String("*"c, Len(Password))} client={Client} systemnumber={SystemNumber} applicationserver={ApplicationServer} language={Language} -> {LoggedOn}")
            Return LoggedOn
        End Function

        Public Sub Logoff()
            SapStandIn.Print("SAP.Functions.Connection.Logoff")
            LoggedOn = False
        End Sub
    End Class

    Public Class SAPFunction
        Private ReadOnly _name As String
        Private ReadOnly _connection As Connection
        Private ReadOnly _exports As New Dictionary(Of String, Parameter)
        Private ReadOnly _tables As New Dictionary(Of String, Table)

        ''' <summary>
        ''' The messages CALL_TRANSACTION_FROM_TABLE answers with, set by the SAP user (SapStandIn
        ''' "message"): type, id, number and up to four variables each.
        ''' </summary>
        Public Shared ReadOnly Messages As New List(Of String())

        Public Property Exception As String = ""

        Friend Sub New(pName As String, pConnection As Connection)
            _name = pName
            _connection = pConnection
        End Sub

        Public Function Exports(pName As String) As Parameter
            If Not _exports.ContainsKey(pName) Then _exports(pName) = New Parameter
            Return _exports(pName)
        End Function

        Public Function Tables(pName As String) As Table
            If Not _tables.ContainsKey(pName) Then _tables(pName) = New Table(pName)
            Return _tables(pName)
        End Function

        ''' <summary>
        ''' CALL_TRANSACTION_FROM_TABLE runs I_TCODE with the T_BDCDATA rows and answers through
        ''' T_BDCMESSAGES with the messages set; no rows there means success.
        ''' </summary>
        Public Function [Call]() As Boolean
            Exception = If(_connection.LoggedOn, "", "NOT_LOGGED_ON")
            SapStandIn.Print("SAP.Functions." & _name & ".Call " & String.Join(" ", _exports.Select(Function(x) x.Key & "=" & CStr(x.Value.Value))))
            If _name = "CALL_TRANSACTION_FROM_TABLE" Then
                Dim data As Table = Tables("T_BDCDATA")
                For i As Integer = 1 To data.RowCount
                    SapStandIn.Print("  T_BDCDATA " & i & ": " & String.Join(" ", {"PROGRAM", "DYNPRO", "DYNBEGIN", "FNAM", "FVAL"}.Select(Function(f) f & "=" & CStr(data.Rows(i).Value(f)))))
                Next
                Tables("T_BDCMESSAGES").Refresh()
                For Each lMessage In Messages
                    Dim row As Row = Tables("T_BDCMESSAGES").Rows.Add()
                    For f As Integer = 0 To lMessage.Length - 1
                        row.Value({"MSGTYP", "MSGID", "MSGNR", "MSGV1", "MSGV2", "MSGV3", "MSGV4"}(f)) = lMessage(f)
                    Next
                    SapStandIn.Print("  T_BDCMESSAGES: " & String.Join(" ", lMessage))
                Next
            End If
            SapStandIn.Print("  -> " & (Exception = "") & If(Exception = "", "", " " & Exception))
            Return Exception = ""
        End Function
    End Class

    Public Class Parameter
        Public Property Value As Object
    End Class

    Public Class Table
        Private ReadOnly _name As String

        Public ReadOnly Property Rows As New Rows

        Friend Sub New(pName As String)
            _name = pName
        End Sub

        Public ReadOnly Property RowCount As Integer
            Get
                Return Rows.Count
            End Get
        End Property

        Public Sub Refresh()
            Rows.Clear()
        End Sub
    End Class

    ''' <summary>
    ''' Rows numbered from 1.
    ''' </summary>
    Public Class Rows
        Private ReadOnly _rows As New List(Of Row)

        Default Public ReadOnly Property Item(pIndex As Integer) As Row
            Get
                Return _rows(pIndex - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return _rows.Count
            End Get
        End Property

        Public Function Add() As Row
            _rows.Add(New Row)
            Return _rows.Last()
        End Function

        Friend Sub Clear()
            _rows.Clear()
        End Sub
    End Class

    Public Class Row
        Private ReadOnly _values As New Dictionary(Of String, Object)

        Public Property Value(pField As String) As Object
            Get
                Return If(_values.ContainsKey(pField), _values(pField), "")
            End Get
            Set(value As Object)
                _values(pField) = value
            End Set
        End Property
    End Class
End Namespace
