' Checks that the sender and scan strings received through the IDataService contract are not
' blank, wraps them in a Scan stamped with the current local time, and passes it to ReceiveScan.
' The report's success flag and message are copied into a WriteDataResponse, while blank input
' returns a failure with a fixed message and never reaches ReceiveScan.
Imports System.ServiceModel
Imports System.Windows.Forms


Public Class DataService
    Implements IDataService

    Public Function WriteData(pSender As String, pScan As String) As WriteDataResponse Implements IDataService.WriteData

        Dim _
            Response As _
                New WriteDataResponse

        If Not String.IsNullOrWhiteSpace(pSender) And
   Not String.IsNullOrWhiteSpace(pScan) Then
            Dim _Scan As New Scan With {
            .Sender = pSender,
            .mx = pScan,
            .TimeStamp = Now},
                Report As _
                ExecuteReport = ReceiveScan(_Scan)
            Response.Success = Report.Success
            ' The report's CustomErrorMessage is copied whether or not Success is true.
            Response.ResponseString = Report.CustomErrorMessage
            Return Response
        Else

            Response.Success = False
            Response.ResponseString = "The transmitted data is invalid"
            Return Response
        End If
    End Function
End Class

Public Class WriteDataResponse
    Public Success As Boolean
    Public ResponseString As String
End Class
