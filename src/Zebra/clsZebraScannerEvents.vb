Namespace Zebra

    Partial Public Class clsZebraScanner

        ''' <summary>
        ''' Registers the given event kinds with CoreScanner (opcode 1001) and routes its barcode and
        ''' PnP events to this instance; each handler is attached once.
        ''' </summary>
        Public Sub SubscribeEvents(events As ScannerEvent())
            For Each scannerEvent In events
                Select Case scannerEvent
                    Case ScannerEvent.SUBSCRIBE_BARCODE
                        RemoveHandler ScannerController.BarcodeEvent, AddressOf OnBarcodeEvent
                        AddHandler ScannerController.BarcodeEvent, AddressOf OnBarcodeEvent
                    Case ScannerEvent.SUBSCRIBE_PNP
                        RemoveHandler ScannerController.PNPEvent, AddressOf OnPNPEvent
                        AddHandler ScannerController.PNPEvent, AddressOf OnPNPEvent
                End Select
            Next
            CallScannerFunction(1001, EventsXml(events))
        End Sub

        Public Sub UnsubscribeEvents(events As ScannerEvent())
            For Each scannerEvent In events
                Select Case scannerEvent
                    Case ScannerEvent.SUBSCRIBE_BARCODE
                        RemoveHandler ScannerController.BarcodeEvent, AddressOf OnBarcodeEvent
                    Case ScannerEvent.SUBSCRIBE_PNP
                        RemoveHandler ScannerController.PNPEvent, AddressOf OnPNPEvent
                End Select
            Next
            CallScannerFunction(1002, EventsXml(events))
        End Sub

        Private Shared Function EventsXml(events As ScannerEvent()) As String
            Return String.Format("<inArgs><cmdArgs><arg-int>{0}</arg-int><arg-int>{1}</arg-int></cmdArgs></inArgs>",
                                 events.Length, String.Join(",", events.Select(Function(x) CInt(x))))
        End Function

        ''' <summary>
        ''' Close calls this: the scan worker stops, the events are dropped and CoreScanner is closed.
        ''' </summary>
        Protected Overrides Sub Finalize()
            StopScanHandling()
            Try
                UnsubscribeEvents(DisassembleFlags(ScannerEvent.SUBSCRIBE_BARCODE Or ScannerEvent.SUBSCRIBE_PNP))
                ScannerController.Close(0, 0)
            Catch ex As Exception
            End Try
            MyBase.Finalize()
        End Sub
    End Class

End Namespace
