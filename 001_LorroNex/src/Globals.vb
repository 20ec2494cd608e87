Imports System.Net.NetworkInformation
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text

<Assembly: InternalsVisibleTo("LorroNex.Tests")>

''' <summary>
''' State and helpers shared by the whole library.
''' </summary>
Friend Module Globals

    Friend rng As New Random
    ''' <summary>
    ''' The data of the running session. It exists before any StatsService is built, so the
    ''' trackers and logs made before the start register in it too.
    ''' </summary>
    Friend DataStore As New StatsData
    ''' <summary>
    ''' Set while a click is being recorded.
    ''' </summary>
    Friend IdiotProofed As Boolean = False
    Friend ci As New Microsoft.VisualBasic.Devices.ComputerInfo
    ''' <summary>
    ''' The host program's assembly, not this library's.
    ''' </summary>
    Friend ai As New ApplicationServices.AssemblyInfo(If(Assembly.GetEntryAssembly(), Assembly.GetExecutingAssembly()))

    ''' <summary>
    ''' Returns the MD5 hash of the text as lower-case hex.
    ''' </summary>
    Friend Function MD5CalcString(ByVal text As String) As String
        Using md5 As MD5 = MD5.Create()
            Dim sb As New StringBuilder
            For Each b In md5.ComputeHash(Encoding.UTF8.GetBytes(text))
                sb.Append(b.ToString("x2"))
            Next
            Return sb.ToString
        End Using
    End Function

    ''' <summary>
    ''' A form is recorded while it is open and shown.
    ''' </summary>
    Friend Function IsFormEligible(ByVal frm As Form) As Boolean
        Return frm IsNot Nothing AndAlso Not frm.IsDisposed AndAlso frm.Visible
    End Function

    ''' <summary>
    ''' True when the host program has loaded WPF.
    ''' </summary>
    Friend Function IsWpfApplication() As Boolean
        Return AppDomain.CurrentDomain.GetAssemblies().Any(Function(a) a.GetName().Name = "PresentationFramework")
    End Function

    ''' <summary>
    ''' True when a network interface other than loopback is up and has a gateway.
    ''' </summary>
    Friend Function IsConnectionAvailable() As Boolean
        Try
            Return NetworkInterface.GetAllNetworkInterfaces().Any(Function(n) n.OperationalStatus = OperationalStatus.Up AndAlso
                n.NetworkInterfaceType <> NetworkInterfaceType.Loopback AndAlso n.GetIPProperties().GatewayAddresses.Count > 0)
        Catch
            Return False
        End Try
    End Function

#Region "Windows API"

    <StructLayout(LayoutKind.Sequential)>
    Friend Structure SYSTEM_INFO
        Public wProcessorArchitecture As UShort
        Public wReserved As UShort
        Public dwPageSize As UInteger
        Public lpMinimumApplicationAddress As IntPtr
        Public lpMaximumApplicationAddress As IntPtr
        Public dwActiveProcessorMask As UIntPtr
        Public dwNumberOfProcessors As UInteger
        Public dwProcessorType As UInteger
        Public dwAllocationGranularity As UInteger
        Public wProcessorLevel As UShort
        Public wProcessorRevision As UShort
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Friend Structure RECT
        Public left As Integer
        Public top As Integer
        Public right As Integer
        Public bottom As Integer
    End Structure

    Friend Declare Function IsWow64Process Lib "kernel32.dll" (ByVal hProcess As IntPtr, ByRef wow64Process As Boolean) As Boolean
    Friend Declare Function GetCurrentProcess Lib "kernel32.dll" () As IntPtr
    Friend Declare Ansi Function GetModuleHandle Lib "kernel32.dll" Alias "GetModuleHandleA" (ByVal moduleName As String) As IntPtr
    Friend Declare Ansi Function GetProcAddress Lib "kernel32.dll" (ByVal hModule As IntPtr, ByVal procName As String) As IntPtr
    Friend Declare Function GetUserDefaultLangID Lib "kernel32.dll" () As UShort
    Friend Declare Function GetSystemDefaultLCID Lib "kernel32.dll" () As Integer
    Friend Declare Sub GetNativeSystemInfo Lib "kernel32.dll" (ByRef lpSystemInfo As SYSTEM_INFO)
    Friend Declare Sub GetSystemInfo Lib "kernel32.dll" (ByRef lpSystemInfo As SYSTEM_INFO)
    Friend Declare Function GetWindowRect Lib "user32.dll" (ByVal hWnd As IntPtr, ByRef lpRect As RECT) As Boolean
    Friend Declare Function PrintWindow Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal hdcBlt As IntPtr, ByVal nFlags As UInteger) As Integer

#End Region

End Module
