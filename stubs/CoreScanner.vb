' Stand-in for the Zebra CoreScanner COM driver (CoreScanner.CCoreScannerClass): a device, not
' rebuilt here. It holds the members ScanTX calls.
Namespace CoreScanner
    Public Delegate Sub _ICoreScannerEvents_BarcodeEventEventHandler(eventType As Short, ByRef pscanData As String)
    Public Delegate Sub _ICoreScannerEvents_PNPEventEventHandler(eventType As Short, ByRef ppnpData As String)

    Public Interface CCoreScanner
        Sub Open(appHandle As Integer, sfScannerTypes As Short(), lengthOfScannerTypes As Short, ByRef status As Integer)
        Sub Close(appHandle As Integer, ByRef status As Integer)
        Sub GetScanners(ByRef numberOfScanners As Short, sfScannerIDList As Integer(), ByRef outXML As String, ByRef status As Integer)
        Sub ExecCommand(opcode As Integer, ByRef inXML As String, ByRef outXML As String, ByRef status As Integer)
        Event BarcodeEvent As _ICoreScannerEvents_BarcodeEventEventHandler
        Event PNPEvent As _ICoreScannerEvents_PNPEventEventHandler
    End Interface

    Public Class CCoreScannerClass
        Implements CCoreScanner

        Public Event BarcodeEvent As _ICoreScannerEvents_BarcodeEventEventHandler Implements CCoreScanner.BarcodeEvent
        Public Event PNPEvent As _ICoreScannerEvents_PNPEventEventHandler Implements CCoreScanner.PNPEvent

        Public Sub Open(appHandle As Integer, sfScannerTypes As Short(), lengthOfScannerTypes As Short, ByRef status As Integer) Implements CCoreScanner.Open
            status = 0
        End Sub

        Public Sub Close(appHandle As Integer, ByRef status As Integer) Implements CCoreScanner.Close
            status = 0
        End Sub

        Public Sub GetScanners(ByRef numberOfScanners As Short, sfScannerIDList As Integer(), ByRef outXML As String, ByRef status As Integer) Implements CCoreScanner.GetScanners
            numberOfScanners = 0
            status = 0
        End Sub

        Public Sub ExecCommand(opcode As Integer, ByRef inXML As String, ByRef outXML As String, ByRef status As Integer) Implements CCoreScanner.ExecCommand
            outXML = "<outArgs><arg-xml><scanners></scanners></arg-xml></outArgs>"
            status = 0
        End Sub
    End Class
End Namespace
