Namespace Zebra

    ''' <summary>
    ''' Kinds of scanners CoreScanner opens; the value is the SCANNER_TYPES code that Open takes.
    ''' </summary>
    Public Enum ScannerType As Short
        All = 1
        SNAPI = 2
        SSI = 3
        IBMHID = 6
        NIXMODB = 7
        HIDKB = 8
        IBMTT = 9
        SSI_BT = 11
    End Enum

    ''' <summary>
    ''' Event kinds for REGISTER_FOR_EVENTS (1001) and UNREGISTER_FOR_EVENTS (1002); the value is
    ''' the event id sent in the command.
    ''' </summary>
    <Flags>
    Public Enum ScannerEvent
        SUBSCRIBE_BARCODE = 1
        SUBSCRIBE_IMAGE = 2
        SUBSCRIBE_VIDEO = 4
        SUBSCRIBE_RMD = 8
        SUBSCRIBE_PNP = 16
        SUBSCRIBE_OTHER = 32
    End Enum

    Public Module ZebraScannerModule

        ''' <summary>
        ''' Beep codes of SET_ACTION (6000); the list position is the code that is sent.
        ''' </summary>
        Public Enum BeepCode
            ONE_SHORT_HIGH
            TWO_SHORT_HIGH
            THREE_SHORT_HIGH
            FOUR_SHORT_HIGH
            FIVE_SHORT_HIGH
            ONE_SHORT_LOW
            TWO_SHORT_LOW
            THREE_SHORT_LOW
            FOUR_SHORT_LOW
            FIVE_SHORT_LOW
            ONE_LONG_HIGH
            TWO_LONG_HIGH
            THREE_LONG_HIGH
            FOUR_LONG_HIGH
            FIVE_LONG_HIGH
            ONE_LONG_LOW
            TWO_LONG_LOW
            THREE_LONG_LOW
            FOUR_LONG_LOW
            FIVE_LONG_LOW
            FAST_HIGH_LOW_HIGH_LOW
            SLOW_HIGH_LOW_HIGH_LOW
            HIGH_LOW
            LOW_HIGH
            HIGH_LOW_HIGH
            LOW_HIGH_LOW
            HIGH_HIGH_LOW_LOW
        End Enum

        ''' <summary>
        ''' LED choices of FormSymbolScanner; the list position is what LedCommandNumber compares.
        ''' </summary>
        Public Enum LEDCodeColor
            enmYellow
            enmBlue
            enmRed
            enmBlueRestore
            enmRedRestore
            enmYellowRestore
        End Enum

        ''' <summary>
        ''' Name of a CoreScanner data type code, e.g. 3 gives "Code 128".
        ''' </summary>
        Public Function GetSymbology(code As Integer) As String
            Select Case code
                Case 1 : Return "Code 39"
                Case 2 : Return "Codabar"
                Case 3 : Return "Code 128"
                Case 4 : Return "Discrete 2 of 5"
                Case 5 : Return "IATA"
                Case 6 : Return "Interleaved 2 of 5"
                Case 7 : Return "Code 93"
                Case 8 : Return "UPC-A"
                Case 9 : Return "UPC-E0"
                Case 10 : Return "EAN-8"
                Case 11 : Return "EAN-13"
                Case 12 : Return "Code 11"
                Case 14 : Return "MSI"
                Case 15 : Return "GS1-128"
                Case 16 : Return "UPC-E1"
                Case 17 : Return "PDF-417"
                Case 19 : Return "Code 39 Full ASCII"
                Case 23 : Return "Bookland"
                Case 26 : Return "MicroPDF"
                Case 27 : Return "Data Matrix"
                Case 28 : Return "QR Code"
                Case 31 : Return "Maxicode"
                Case 36 : Return "Aztec"
                Case Else : Return "Unknown (" & code & ")"
            End Select
        End Function
    End Module

End Namespace
