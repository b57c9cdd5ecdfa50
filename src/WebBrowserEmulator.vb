' Reads the installed Internet Explorer major version from the machine registry, and reads or
' writes a per-user browser-emulation value named after this executable's file name, which sets
' the rendering mode of the hosted browser control for this program. The parameterless
' SetBrowserEmulationVersion joins the two: it maps the detected major version to an enum code and
' stores it. Every registry failure is swallowed and shows only as the default return value.
Imports System.IO
Imports Microsoft.Win32

Public Module WebBrowserEmulator

    Private Const InternetExplorerRootKey As String = "Software\Microsoft\Internet Explorer"
    Private Const BrowserEmulationKey As String = "Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION"

    ''' <summary>
    ''' svcVersion is preferred over Version, and only the text before the first dot is parsed, so
    ''' "10.x" gives 10. A missing key, a value with no dot or a non-numeric prefix leaves 0.
    ''' </summary>
    Public Function GetInternetExplorerMajorVersion()
        Dim result As Integer = 0
        Try
            Dim key As RegistryKey
            key = Registry.LocalMachine.OpenSubKey(InternetExplorerRootKey)
            Using key
            If Not IsNothing(key) Then
                Dim value As Object = key.GetValue("svcVersion")
                If IsNothing(value) Then
                    value = key.GetValue("Version")
                End If
                If Not IsNothing(value) Then
                    Dim versionString As String = value.ToString()
                    Dim positionDot As Integer = versionString.IndexOf(".")
                    If positionDot <> -1 Then
                        Integer.TryParse(versionString.Substring(0, positionDot), result)
                    End If
                End If
            End If
            End Using
        Catch ex As Exception
        End Try
        Return result
    End Function

    Public Function GetBrowserEmulationVersion() As BrowserEmulationVersion
        Dim result As BrowserEmulationVersion = BrowserEmulationVersion.Default_
        Try
            Dim key As RegistryKey
            ' OpenSubKey returns Nothing when the key does not exist, so nothing is read or
            ' written then; the key is never created here.
            key = Registry.CurrentUser.OpenSubKey(BrowserEmulationKey, True)
            Using key
            If Not IsNothing(key) Then
                ' The value name is the executable's file name without its folder, taken from the
                ' first command-line argument, so every run of the same executable shares one
                ' setting.
                Dim programName As String = Path.GetFileName(Environment.GetCommandLineArgs()(0))
                Dim value As Object = key.GetValue(programName, Nothing)
                If Not IsNothing(value) Then
                    result = Convert.ToInt32(value)
                End If
            End If
            End Using
        Catch ex As Exception
        End Try
        Return result
    End Function

    Public Function SetBrowserEmulationVersion(emulationVersion As BrowserEmulationVersion) As Boolean
        Dim result As Boolean = False
        Try
            Dim key As RegistryKey
            key = Registry.CurrentUser.OpenSubKey(BrowserEmulationKey, True)
            Using key
            If Not IsNothing(key) Then
                Dim programName As String = Path.GetFileName(Environment.GetCommandLineArgs()(0))
                ' Default_ means no override: the value is deleted instead of written, and a
                ' missing value is not an error because throwOnMissingValue is False.
                If emulationVersion <> BrowserEmulationVersion.Default_ Then
                    key.SetValue(programName, emulationVersion, RegistryValueKind.DWord)
                Else
                    key.DeleteValue(programName, False)
                End If
                result = True
            End If
            End Using
        Catch ex As Exception
        End Try
        Return result
    End Function

    Public Function SetBrowserEmulationVersion() As Boolean
        Dim ieVersion As Integer = GetInternetExplorerMajorVersion()
        Dim emulationCode As BrowserEmulationVersion
        ' Versions 11 and up map to Version11 and 8 to 10 map one-to-one. Anything lower,
        ' including 0 when detection failed, falls back to Version7.
        If ieVersion >= 11 Then
            emulationCode = BrowserEmulationVersion.Version11
        Else
            Select Case ieVersion
                Case 10
                    emulationCode = BrowserEmulationVersion.Version10
                Case 9
                    emulationCode = BrowserEmulationVersion.Version9
                Case 8
                    emulationCode = BrowserEmulationVersion.Version8
                Case Else
                    emulationCode = BrowserEmulationVersion.Version7
            End Select
        End If
        Return SetBrowserEmulationVersion(emulationCode)
    End Function

    Public Function IsBrowserEmulationSet() As Boolean
        ' Any nonzero stored value counts, including numbers that match no enum member.
        Return GetBrowserEmulationVersion() <> BrowserEmulationVersion.Default_
    End Function

    Public Enum BrowserEmulationVersion
        ''' <summary>
        ''' Default_ (0) stands for no stored value; GetBrowserEmulationVersion returns it when the
        ''' value or the key is absent.
        ''' </summary>
        Default_ = 0
        Version7 = 7000
        Version8 = 8000
        Version8Standards = 8888
        Version9 = 9000
        Version9Standards = 9999
        Version10 = 10000
        Version10Standards = 10001
        Version11 = 11000
        Version11Edge = 11001
    End Enum

End Module
