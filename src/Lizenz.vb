Imports System.Globalization
Imports System.Management
Imports System.Net
Imports System.Numerics
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Checks a license response against a token built from this machine's hashed MAC address and
''' processor ID, or from the stored company, together with the stored customer. From that check it
''' sets a validity flag, a table of 20 feature flags and an expiry date. The Initialize overloads
''' all end in the three-argument form, which the two-argument form calls first in company mode when
''' a company is stored and then again in standard mode if that fails. Licensed, TestLicense,
''' Feature and ExpireDate only read what the last Initialize call left. Customer, company, response
''' and the cached MAC address live in GlobalModule.Settings.
''' </summary>
Public Module Lizenz

    Public Enum LicenseMode
        standard
        company
    End Enum

    ''' <summary>
    ''' The values are indexes into the feature table: UnlimitedRunTime is 0 and Licensed is 1.
    ''' </summary>
    Public Enum Features
        UnlimitedRunTime
        Licensed
        CGA = 3
        TrialLicense = 19
    End Enum


#Region " Properties "

    Public ReadOnly Property KeyExist() As Boolean
        Get
            Return _keyexist
        End Get
    End Property
    Private _keyexist As Boolean = False
    ''' <summary>
    ''' Initialize stores the accepted response here.
    ''' </summary>
    Public Property LK() As String
        Get
            Return _lk
        End Get
        Set(ByVal value As String)
            _lk = value
        End Set
    End Property
    Private _lk As String
    ''' <summary>
    ''' Passes straight through to GlobalModule.Settings, so reading it may trigger the lazy
    ''' settings load.
    ''' </summary>
    Public Property CompanyLicense() As String
        Get
            Return GlobalModule.Settings.Company
        End Get
        Set(ByVal value As String)
            GlobalModule.Settings.Company = value
        End Set
    End Property
    Public Property Kunde() As String
        Get
            Return GlobalModule.Settings.Costumer
        End Get
        Set(ByVal value As String)
            GlobalModule.Settings.Costumer = value
        End Set
    End Property
    Public Property Response() As String
        Get
            Return GlobalModule.Settings.Response
        End Get
        Set(ByVal value As String)
            GlobalModule.Settings.Response = value
        End Set
    End Property

#End Region

#Region "Schl H"
    ''' <summary>
    ''' Takes the first IP-enabled adapter that has a MAC address, in the order WMI lists them. The
    ''' address is cached in Settings.Mac, so a later run with no active adapter still yields the
    ''' same value. The user name is the last fallback.
    ''' </summary>
    Public Function GetMacAddress() As String
        Try
            Dim mc As New ManagementClass("Win32_NetworkAdapterConfiguration")
            Dim moc As ManagementObjectCollection = mc.GetInstances()
            For Each mo As ManagementObject In moc
                If CBool(mo("IPEnabled")) AndAlso Not IsNothing(mo("MacAddress")) Then
                    GlobalModule.Settings.Mac = mo("MacAddress").ToString
                    Return mo("MacAddress").ToString
                End If
            Next
            If Not IsNothing(GlobalModule.Settings.Mac) AndAlso GlobalModule.Settings.Mac.Length > 0 Then
                Return GlobalModule.Settings.Mac
            End If
            Return My.User.Name
        Catch ex As Exception
            Return My.User.Name
        End Try
    End Function
    ''' <summary>
    ''' With several processors the last ID read wins, and with none the result is empty. A missing
    ''' ProcessorID throws on ToString and falls back to the computer name.
    ''' </summary>
    Public Function GetProcessorID() As String
        Try
            Dim searcher As New ManagementObjectSearcher("Select * from Win32_Processor")
            Dim collection As ManagementObjectCollection = searcher.Get()
            Dim cpuId As String = String.Empty
            For Each share As ManagementObject In collection
                cpuId = share("ProcessorID").ToString
            Next
            Return cpuId
        Catch ex As Exception
            Return My.Computer.Name
        End Try
    End Function
    ''' <summary>
    ''' Gives 32 upper-case hex digits. ASCII encoding turns characters outside ASCII into "?"
    ''' before hashing.
    ''' </summary>
    Public Function MD5StringHash(ByVal strString As String) As String
        Dim original() As Byte
        Dim md5Byte() As Byte
        Dim hashValue As String = ""
        Dim hexValue As String = ""

        Dim md5CSP As New MD5CryptoServiceProvider

        original = Encoding.ASCII.GetBytes(strString)
        md5Byte = md5CSP.ComputeHash(original)

        For i As Integer = 0 To md5Byte.Length - 1
            hexValue = Hex(md5Byte(i))
            ' Hex drops leading zeros, so a byte of 0x0A would give "A"; padding restores it to
            ' "0A" and keeps each byte two digits wide.
            If Len(hexValue) = 1 Then hexValue = "0" & hexValue
            hashValue &= hexValue
        Next

        Return hashValue

    End Function

    ''' <summary>
    ''' Recomputed on every read, which runs both WMI queries again. Changing the adapter or
    ''' processor ID changes the value.
    ''' </summary>
    Public ReadOnly Property PCID As String
        Get
            Dim nameString As String = MD5StringHash(Lizenz.GetMacAddress) _
                & MD5StringHash(Lizenz.GetProcessorID)
            Dim hash As String = MD5StringHash(nameString)

            Return hash
        End Get
    End Property
    ''' <summary>
    ''' Requires a valid response, the Licensed feature, and either UnlimitedRunTime or an expiry
    ''' date still in the future.
    ''' </summary>
    Public ReadOnly Property Licensed As Boolean
        Get
            If Not _isvalid Then Return False
            If (Lizenz.Feature(Features.UnlimitedRunTime) Or _
            Lizenz.ExpireDate.Subtract(Now).TotalSeconds > 0) _
            And Lizenz.Feature(Features.Licensed) Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property
    ''' <summary>
    ''' Uses the same time condition as Licensed but requires the Licensed feature to be off. A
    ''' failed response always gives False.
    ''' </summary>
    Public ReadOnly Property TestLicense As Boolean
        Get
            If (Lizenz.Feature(Features.UnlimitedRunTime) Or _
            Lizenz.ExpireDate.Subtract(Now).TotalSeconds > 0) _
            And Not Lizenz.Feature(Features.Licensed) Then
                If _isvalid Then Return True
            End If
            Return False
        End Get
    End Property
    Public ReadOnly Property Feature(featureID As Features) As Boolean
        Get
            ' Guards the index to the range 0 to 19. Any other enum value returns False instead of
            ' throwing.
            If featureID < _feature.Length And featureID > -1 Then
                Return _feature(featureID)
            Else
                Return False
            End If
        End Get
    End Property
    ''' <summary>
    ''' In VB the bound 19 is the upper index, so the table has 20 entries.
    ''' </summary>
    Private _feature(19) As Boolean
#End Region

    Public ReadOnly Property ExpireDate As DateTime
        Get
            Return _expiredate
        End Get
    End Property
    Private _expiredate As DateTime
    Private _timestamp As String
    Private _isvalid As Boolean = False
    ''' <summary>
    ''' Takes the stored response and customer from Settings.
    ''' </summary>
    Public Sub Initialize()
        Initialize(GlobalModule.Settings.Response, GlobalModule.Settings.Costumer)
    End Sub
    Public Sub Initialize(response As String)
        Initialize(response, GlobalModule.Settings.Costumer)
    End Sub
    ''' <summary>
    ''' login attempt
    ''' </summary>
    ''' <remarks>first mode: company, failed -> standard try, without company token</remarks>
    Public Sub Initialize(response As String, user As String)
        If Not String.IsNullOrEmpty(GlobalModule.Settings.Company) Then
            Initialize(response, user, LicenseMode.company)
        Else
            Initialize(response, user, LicenseMode.standard)
        End If
        If Not Licensed Then
            Initialize(response, user, LicenseMode.standard)
            If Licensed Then
                ' Clearing the company makes later calls go straight to standard mode.
                GlobalModule.Settings.Company = ""
            End If
        End If
    End Sub
    Public Sub Initialize(response As String, user As String, pLicenseMode As LicenseMode)

        ' Reset first, so a rejected response leaves an expiry date in the past. _feature is not
        ' reset, but Licensed and TestLicense both check _isvalid.
        _expiredate = New DateTime(1970, 1, 1, 0, 0, 0)
        Dim token As String = "SCANTX" & PCID & user
        If pLicenseMode = LicenseMode.standard Then
            token = "SCANTX" & PCID & GlobalModule.Settings.Costumer
        ElseIf pLicenseMode = LicenseMode.company Then
            If String.IsNullOrEmpty(GlobalModule.Settings.Company) Then
                _isvalid = False
                Exit Sub
            End If
            ' In company mode the token uses hashes of the customer and company instead of PCID,
            ' so it does not depend on this machine.
            Dim tCompanyToken As String = MD5StringHash(MD5StringHash(GlobalModule.Settings.Costumer) & MD5StringHash(GlobalModule.Settings.Company))
            token = "SCANTX" & tCompanyToken & GlobalModule.Settings.Costumer
        End If
        Dim c As New WebClient
        '=================================
        Dim tfeature(19) As Boolean
        For i As Integer = 0 To 19
            tfeature(i) = True
        Next
        tfeature(3) = False
        '========================================
        Dim test2 = MD5StringHash(token)
        Dim tIn16 As BigInteger = BigInteger.Abs(BigInteger.Parse(test2, NumberStyles.HexNumber))

        ' A response that is Nothing or shorter than 9 characters is rejected.
        If response Is Nothing OrElse response.Length < 9 Then
            _isvalid = False
        ElseIf response.Substring(0, 8) = test2.Substring(0, 8) Then
            _isvalid = True
            ' A response with non-hex characters makes Parse throw FormatException, which is not
            ' caught here. A leading digit from 8 to F parses as a negative two's-complement
            ' value.
            Dim rec As BigInteger = BigInteger.Parse(response, NumberStyles.HexNumber)
            Dim sender As BigInteger = BigInteger.Parse(test2, NumberStyles.HexNumber)
            Dim random As BigInteger = BigInteger.Parse(test2.Substring(14), NumberStyles.HexNumber)
            Dim tRandom As BigInteger = BigInteger.Parse(response.Substring(14), NumberStyles.HexNumber)

            Dim tBinA As String = IntToBin(sender)
            Dim tBinC As String = IntToBin(rec)
            Dim tOdiff As Integer = 127 - tBinA.Length
            Dim tN5diff As Integer = 31 - tOdiff

            For i As Integer = 0 To 19
                ' Feature i is on when the binary digits at the same offset differ between the
                ' hash and the response. The offset is derived from the length of the hash's
                ' binary string.
                _feature(i) = Not (tBinA.Substring(tN5diff + i, 1) = tBinC.Substring(tN5diff + i, 1))
            Next
            Dim tma(0 To 7) As Integer
            ' Four hex byte pairs from position 24 are XORed between the hash and the response.
            ' Each result is split into a high and a low nibble, so 0x15 gives 1 and 5, yielding
            ' eight digits in total.
            For i As Integer = 0 To 7 Step 2
                Dim tlclsense As Integer = Integer.Parse(test2.Substring(24 + i, 2), NumberStyles.HexNumber)
                Dim tlclZufall As Integer = Integer.Parse(response.Substring(24 + i, 2), NumberStyles.HexNumber)
                Dim tlclIntegerRandom = tlclsense Xor tlclZufall
                tma(i) = tlclIntegerRandom \ 16
                tma(i + 1) = tlclIntegerRandom Mod 16
            Next

            ' Laid out as dd.MM.yyyy. The substrings below assume every nibble is a single digit.
            _timestamp = tma(0).ToString & tma(1).ToString & "." & tma(2).ToString & tma(3).ToString & "." & tma(4).ToString & tma(5).ToString & tma(6).ToString & tma(7).ToString

            Dim dd As String = CInt(_timestamp.Substring(0, 2))
            Dim MM As String = CInt(_timestamp.Substring(3, 2))
            Dim yyyy As String = CInt(_timestamp.Substring(6, 4))
            ' The string parts convert implicitly to Integer for the constructor.
            _expiredate = New DateTime(yyyy, MM, dd)
            Lizenz.LK = response
        Else
            ' A mismatched prefix rejects the response and leaves the 1970 expiry date.
            _isvalid = False
        End If
    End Sub
    ' Konvertiert Integer in Binär
    Private Function IntToBin(ByVal IntegerNumber As BigInteger) As String
        ' Builds the magnitude's base-2 digits, most significant first. For example, 6 gives
        ' "110", and 0 gives "0" because the loop runs once.
        IntToBin = String.Empty
        Do
            IntToBin = BigInteger.Abs(IntegerNumber Mod 2).ToString + IntToBin
            IntegerNumber = BigInteger.Divide(IntegerNumber, 2)
        Loop Until IntegerNumber = 0
    End Function
    ''' <summary>
    ''' Reads the digits from right to left with weights 2^(i-1), so "101" gives 1 + 0 + 4 = 5.
    ''' </summary>
    Private Function BinToInt(ByVal BinaryNumber As String) As BigInteger
        Dim intLenBI As Integer
        intLenBI = Len(BinaryNumber)
        Dim tRetInt As BigInteger = 0
        For intI As Integer = 1 To intLenBI
            tRetInt = BigInteger.Add(tRetInt, New BigInteger(Val(Mid(BinaryNumber, intLenBI - intI + 1, 1)) * (2 ^ (intI - 1))))
        Next
        Return tRetInt
    End Function

End Module
