' Stand-in for the Zebra CoreScanner COM driver (CoreScanner.CCoreScannerClass) and the scanners
' attached to it: a device, not rebuilt here. It reports one scanner (ID 1, serial STANDIN1), raises
' BarcodeEvent for each line appended to the feed file while it is open (CORESCANNER_FEED, else
' <ApplicationData>/CoreScanner.feed) and writes each command it receives to standard output.
Imports System.IO
Imports System.Text
Imports System.Threading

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

        Public Const SerialNumber As String = "STANDIN1"
        Private Const ScannersXml As String = "<scanners><scanner><scannerID>1</scannerID><serialnumber>" & SerialNumber & "</serialnumber><modelnumber>STAND-IN</modelnumber></scanner></scanners>"
        Private _isOpen As Boolean

        Public Event BarcodeEvent As _ICoreScannerEvents_BarcodeEventEventHandler Implements CCoreScanner.BarcodeEvent
        Public Event PNPEvent As _ICoreScannerEvents_PNPEventEventHandler Implements CCoreScanner.PNPEvent

        Public Shared ReadOnly Property FeedPath As String
            Get
                Dim path = Environment.GetEnvironmentVariable("CORESCANNER_FEED")
                If String.IsNullOrEmpty(path) Then path = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "CoreScanner.feed")
                Return path
            End Get
        End Property

        Public Sub Open(appHandle As Integer, sfScannerTypes As Short(), lengthOfScannerTypes As Short, ByRef status As Integer) Implements CCoreScanner.Open
            Console.WriteLine("CoreScanner: Open")
            Dim position As Long = If(File.Exists(FeedPath), New FileInfo(FeedPath).Length, 0)
            _isOpen = True
            Dim reader As New Thread(Sub() ReadFeed(position)) With {.IsBackground = True}
            reader.Start()
            status = 0
        End Sub

        Public Sub Close(appHandle As Integer, ByRef status As Integer) Implements CCoreScanner.Close
            Console.WriteLine("CoreScanner: Close")
            _isOpen = False
            status = 0
        End Sub

        Public Sub GetScanners(ByRef numberOfScanners As Short, sfScannerIDList As Integer(), ByRef outXML As String, ByRef status As Integer) Implements CCoreScanner.GetScanners
            numberOfScanners = 1
            sfScannerIDList(0) = 1
            outXML = "<outArgs><arg-xml>" & ScannersXml & "</arg-xml></outArgs>"
            status = 0
        End Sub

        Public Sub ExecCommand(opcode As Integer, ByRef inXML As String, ByRef outXML As String, ByRef status As Integer) Implements CCoreScanner.ExecCommand
            Console.WriteLine("CoreScanner: ExecCommand " & opcode & " " & inXML)
            ' 5006 is GET_DEVICE_TOPOLOGY; the other opcodes (events, actions, aim) give no output.
            outXML = If(opcode = 5006, "<outArgs><arg-xml>" & ScannersXml & "</arg-xml></outArgs>", "")
            status = 0
        End Sub

        ''' <summary>
        ''' Polls the feed file from its length at Open; each complete line is one decoded barcode.
        ''' </summary>
        Private Sub ReadFeed(position As Long)
            While _isOpen
                Thread.Sleep(100)
                Try
                    If Not File.Exists(FeedPath) Then position = 0 : Continue While
                    Dim bytes = File.ReadAllBytes(FeedPath)
                    If bytes.Length < position Then position = 0
                    Dim lastLineEnd = Array.LastIndexOf(bytes, CByte(10))
                    If lastLineEnd < position Then Continue While
                    Dim text = Encoding.UTF8.GetString(bytes, CInt(position), lastLineEnd + 1 - CInt(position))
                    position = lastLineEnd + 1
                    For Each line In text.Split(ControlChars.Lf)
                        line = line.TrimEnd(ControlChars.Cr)
                        If line <> "" AndAlso _isOpen Then RaiseBarcode(line)
                    Next
                Catch ex As IOException
                End Try
            End While
        End Sub

        Private Sub RaiseBarcode(label As String)
            Dim hex = String.Join(" ", Array.ConvertAll(Encoding.UTF8.GetBytes(label), Function(b) "0x" & b.ToString("x2")))
            Dim scanXml = "<outArgs><scannerID>1</scannerID><arg-xml><scandata><serialnumber>" & SerialNumber &
                "</serialnumber><datatype>3</datatype><datalabel>" & hex & "</datalabel></scandata></arg-xml></outArgs>"
            Console.WriteLine("CoreScanner: BarcodeEvent " & label)
            RaiseEvent BarcodeEvent(1, scanXml)
        End Sub
    End Class
End Namespace
