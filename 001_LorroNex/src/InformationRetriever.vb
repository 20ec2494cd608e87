' Gathers a snapshot of the machine and user settings into an EnvironmentInfo structure.
' RetrieveEnvInfo is the entry point. It calls RetrieveOSInfo and the private helpers for the
' processor, locale and region, then fills the rest from Environment, SystemInformation, Screen,
' and the drive and serial-port lists. The registry readers turn a missing key or an exception
' into 0 or Nothing, so one failed read does not stop the snapshot. The module holds no fields, so
' each call reads everything again.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Globalization
Imports System.Management

Module InformationRetriever

    ''' <summary>
    ''' Returns if the OS is 64 bit (checks regardless of the application running)
    ''' </summary>
    Private Function Is64BitOS() As Boolean
        ' An 8-byte pointer means this process is 64-bit, and a 64-bit process runs only on a
        ' 64-bit OS.
        If IntPtr.Size = 8 Then
            Return True
        End If

        Dim retVal As Boolean
        ' A 32-bit process gets True only when IsWow64Process exists, succeeds and reports WOW64.
        ' OrElse skips the call when the export is absent.
        If DoesWin32MethodExist("kernel32.dll", "IsWow64Process") = False OrElse IsWow64Process(GetCurrentProcess(), retVal) = False OrElse retVal = False Then
            Return False
        End If

        Return True
    End Function

    Private Function DoesWin32MethodExist(ByVal moduleName As String, ByVal methodName As String) As Boolean
        ' GetModuleHandle looks only at modules already loaded in this process and loads nothing;
        ' a zero handle or a zero export address means the method is not available.
        Dim moduleHandle = GetModuleHandle(moduleName)
        If moduleHandle = IntPtr.Zero Then
            Return False
        End If
        Return (GetProcAddress(moduleHandle, methodName) <> IntPtr.Zero)
    End Function

    ''' <summary>
    ''' Returns the language used in the standard OS formats the user uses.
    ''' </summary>
    Private Function GetFormatsLanguage() As String
        ' The user's default language ID is used as the culture identifier, and the culture's
        ' English display name is returned.
        Dim ci As New CultureInfo(GetUserDefaultLangID())
        Return ci.EnglishName
    End Function

    ''' <summary>
    ''' Returns the language used in non-unicode programs. (legacy apps)
    ''' </summary>
    Private Function GetLanguageForNonUnicode() As String
        Dim ci As New CultureInfo(GetSystemDefaultLCID())
        ' Taking the parent drops the region part, so a specific culture reports only its
        ' language.
        If Not ci.Parent Is Nothing Then
            ci = ci.Parent
        End If
        Return ci.EnglishName
    End Function

    ''' <summary>
    ''' Returns region where the user is logged
    ''' </summary>
    Private Function GetLocation() As RegionInfo
        Dim geoId = GetUserGeoID()
        ' Zero is what GetUserGeoID returns on any failure, so no search is attempted.
        If (geoId = 0) Then Return Nothing

        Dim cultures = CultureInfo.GetCultures(CultureTypes.AllCultures)
        For i = 0 To cultures.Length - 1
            Dim culture = cultures(i)
            ' RegionInfo needs a specific culture name, so neutral cultures and the unnamed
            ' invariant culture are skipped.
            If culture.IsNeutralCulture OrElse String.IsNullOrEmpty(culture.Name) Then
                Continue For
            End If

            Dim region = New RegionInfo(culture.Name)
            ' The scan is linear over all cultures, and the first region with a matching geo ID is
            ' returned.
            If region.GeoId = geoId Then
                Return region
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the user's geo ID
    ''' </summary>
    Private Function GetUserGeoID() As Integer
        Try
            Dim geoId As Integer = 0
            Using regionSettings = Registry.CurrentUser.OpenSubKey("Control Panel\International\Geo", RegistryKeyPermissionCheck.[Default], System.Security.AccessControl.RegistryRights.QueryValues)
                If regionSettings IsNot Nothing Then
                    ' DirectCast throws for a value that is not a string, and the Catch then
                    ' returns 0. A missing or non-numeric value also leaves 0.
                    If (Not Int32.TryParse(DirectCast(regionSettings.GetValue("Nation"), String), geoId)) Then
                        geoId = 0
                    End If
                End If
            End Using
            Return geoId
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the processor speed in MHz
    ''' </summary>
    Private Function GetProcessorMHz() As Integer
        Try
            Dim mhz As Integer = 0
            ' Only the key for processor 0 is read, so its speed is the one reported.
            Using processorKey = Registry.LocalMachine.OpenSubKey("HARDWARE\DESCRIPTION\System\CentralProcessor\0", RegistryKeyPermissionCheck.[Default], System.Security.AccessControl.RegistryRights.QueryValues)
                If (processorKey IsNot Nothing) Then
                    ' A missing value converts to 0 through CType; a value that can't be converted
                    ' throws, and the Catch returns 0.
                    mhz = CType(processorKey.GetValue("~MHz"), Integer)
                End If
            End Using
            Return mhz
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns processor name
    ''' </summary>
    Private Function GetProcessorName() As String
        Try
            Dim ProcessorName As String = Nothing
            Using processorKey = Registry.LocalMachine.OpenSubKey("HARDWARE\DESCRIPTION\System\CentralProcessor\0", RegistryKeyPermissionCheck.[Default], System.Security.AccessControl.RegistryRights.QueryValues)
                If (processorKey IsNot Nothing) Then
                    ' Stays Nothing when the key or the value is absent, and any read error also
                    ' returns Nothing.
                    ProcessorName = DirectCast(processorKey.GetValue("ProcessorNameString"), String)
                End If
            End Using
            Return ProcessorName
        Catch
            Return Nothing
        End Try
    End Function

    Public Function RetrieveOSInfo() As OSInfo
        Dim v As New OSInfo
        v.OSName = ci.OSFullName
        v.VersionName = Environment.OSVersion.VersionString
        v.Version = Environment.OSVersion.Version.ToString
        v.ServicePack = Environment.OSVersion.ServicePack
        v.Is64Bit = Is64BitOS()
        Return v
    End Function

    ''' <summary>
    ''' Retrieve the environment info
    ''' </summary>
    Public Function RetrieveEnvInfo() As EnvironmentInfo
        Dim v As New EnvironmentInfo
        v.OperatingSystem = RetrieveOSInfo()
        ' The result of MD5CalcString on the user name is stored instead of the name itself.
        v.UserID = MD5CalcString(Environment.UserName)
        v.ProcessorCount = Environment.ProcessorCount
        v.ProcessorMHz = GetProcessorMHz()
        v.ProcessorName = GetProcessorName()
        Dim SI As New Globals.SYSTEM_INFO
        Try
            Globals.GetNativeSystemInfo(SI)
        Catch ex As Exception
            '' 4/25/2016 - Fixed an occasional EntryPointNotFoundException where getnativeinfo isn't present in older OS builds,
            '' running getsysteminfo instead
            GetSystemInfo(SI)
        End Try
        ' The native query reports the machine's architecture even from a 32-bit process; any code
        ' not listed leaves the field Nothing.
        If SI.wProcessorArchitecture = 9 Then
            v.ProcessorArchitecture = "x64"
        ElseIf SI.wProcessorArchitecture = 6 Then
            v.ProcessorArchitecture = "Itanium"
        ElseIf SI.wProcessorArchitecture = 0 Then
            v.ProcessorArchitecture = "x86"
        Else
            v.ProcessorArchitecture = Nothing
        End If
        v.FormatsLanguage = GetFormatsLanguage()
        ' Like the non-Unicode language, the UI language is reported at language level through its
        ' parent culture when one exists.
        v.UILanguage = If(Globalization.CultureInfo.CurrentUICulture.Parent Is Nothing, Globalization.CultureInfo.CurrentUICulture.EnglishName, Globalization.CultureInfo.CurrentUICulture.Parent.EnglishName)
        v.LanguageForNonUnicode = GetLanguageForNonUnicode()
        v.InstalledUICulture = ci.InstalledUICulture.Name()
        ' When no region is found, the three location fields keep their default of Nothing.
        Dim location = GetLocation()
        If location IsNot Nothing Then
            v.LocationName = location.EnglishName
            v.LocationISO2 = location.TwoLetterISORegionName
            v.LocationISO3 = location.ThreeLetterISORegionName
        End If
        ' Only counts are recorded: every drive GetDrives lists, ready or not, and every serial
        ' port name.
        v.DriveCount = DriveInfo.GetDrives.Length
        v.PortCount = SerialPort.GetPortNames.Length
        v.TotalPhysicalMemory = ci.TotalPhysicalMemory
        v.AvailablePhysicalMemory = ci.AvailablePhysicalMemory
        v.TotalVirtualMemory = ci.TotalVirtualMemory
        v.AvailableVirtualMemory = ci.AvailableVirtualMemory
        v.WorkingSet = Environment.WorkingSet
        v.NetworkAvailable = System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable
        ' Internet reachability comes from IsConnectionAvailable, which is separate from the
        ' network-adapter check above.
        v.InternetAvailable = IsConnectionAvailable()
        v.MouseButtonsSwapped = SystemInformation.MouseButtonsSwapped
        v.MouseWheelExists = SystemInformation.MouseWheelPresent
        v.MouseWheelScrollLines = SystemInformation.MouseWheelScrollLines
        v.ScreenBitsPerPixel = Screen.PrimaryScreen.BitsPerPixel
        v.MonitorCount = Screen.AllScreens.Length
        Dim sz As New Size
        ' Only the primary monitor's working area is used, which leaves out taskbars, so it can be
        ' smaller than the monitor's resolution.
        sz.Width = Screen.PrimaryScreen.WorkingArea.Width
        sz.Height = Screen.PrimaryScreen.WorkingArea.Height
        v.ScreenDimensions = sz
        v.IsPrimaryScreen = Screen.PrimaryScreen.Primary
        Return v
    End Function

End Module
