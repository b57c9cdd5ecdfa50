' Carries the details of one barcode scan in public fields: event type, scanner serial number,
' scanned data, data type, label and a success flag. ToString turns these into a readable
' multi-line summary.
Namespace Zebra
Public Class BarcodeEventArgs
    Inherits EventArgs
    Public EventType As Short
    Public ScannerSerialNumber As String
    Public ScanData As String
    Public DataType As String
    Public DataLabel As String
    Public Success As Boolean

    Public Sub New()

    End Sub

    Public Overrides Function ToString() As String
        Dim Result As String
        ' Each field goes on its own CRLF-separated line, and Nothing strings print as empty.
        ' Success is not included in the text.
        Result = String.Format("EventType: {0}" + vbCrLf _
                               + "ScannerSerialNumber: {1}" + vbCrLf _
                               + "ScanData: {2}" + vbCrLf _
                               + "DataType: {3}" + vbCrLf _
                               + "DataLabel: {4}", _
                               EventType, ScannerSerialNumber, ScanData, DataType, DataLabel)
        Return Result
    End Function
End Class

End Namespace
