' Plain value types that carry the collected data. OSInfo nests inside EnvironmentInfo, and
' FormInfo nests inside ControlInfo. Because they are structures, each assignment or property read
' makes a copy, so changing a nested copy leaves the stored original untouched. The constructors
' set only the fields they take, while RetrieveOSInfo and RetrieveEnvInfo fill their structures
' through property setters.
Imports System.Drawing

Public Structure Statistic
    Public Property Name As String

    Public Sub New(name As String)
        Me.Name = name
    End Sub
End Structure

Public Structure OSInfo
    Public Property OSName As String
    Public Property VersionName As String
    Public Property Version As String
    Public Property ServicePack As String
    Public Property Is64Bit As Boolean

    Public Sub New(OSName As String, VersionName As String, Version As String, SP As String, is64bit As Boolean)
        Me.OSName = OSName
        Me.VersionName = VersionName
        Me.Version = Version
        Me.ServicePack = SP
        Me.Is64Bit = is64bit
    End Sub
End Structure

Public Structure FormInfo

    Public Property Name As String
    Public Property Size As Size
    ''' <summary>
    ''' The JPEG bytes from AddForm are written as base64 text in the XML element.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(DataType:="base64Binary")>
    Public Property Screenshot As Byte()

    ''' <summary>
    ''' Leaves Screenshot as Nothing; AddForm fills it only in the copy it stores.
    ''' </summary>
    Public Sub New(name As String, size As Size)
        Me.Name = name
        Me.Size = size
    End Sub

End Structure

Public Structure ControlInfo

    Public Property Name As String
    Public Property Size As Size
    Public Property Position As Point
    ''' <summary>
    ''' Holds a full copy of the form's info; AddControl compares its Name to tell same-named
    ''' controls on different forms apart.
    ''' </summary>
    Public Property ParentForm As FormInfo

    Public Sub New(name As String, size As Size, position As Point, parentForm As FormInfo)
        Me.Name = name
        Me.Size = size
        Me.Position = position
        Me.ParentForm = parentForm
    End Sub

End Structure

Public Structure EnvironmentInfo

    Public Property OperatingSystem As OSInfo
    Public Property UserID As String
    Public Property ProcessorCount As Integer
    Public Property ProcessorName As String
    Public Property ProcessorArchitecture As String
    ''' <summary>
    ''' Stays 0 when the registry read fails.
    ''' </summary>
    Public Property ProcessorMHz As Integer
    Public Property DriveCount As Integer
    Public Property PortCount As Integer
    Public Property TotalPhysicalMemory As ULong
    Public Property AvailablePhysicalMemory As ULong
    Public Property TotalVirtualMemory As ULong
    Public Property AvailableVirtualMemory As ULong
    Public Property WorkingSet As Long

    'Localization Information
    Public Property InstalledUICulture As String
    Public Property UILanguage As String
    Public Property FormatsLanguage As String
    ''' <summary>
    ''' These three stay Nothing when no region matches the user's geo ID.
    ''' </summary>
    Public Property LocationName As String
    Public Property LocationISO3 As String
    Public Property LocationISO2 As String
    Public Property LanguageForNonUnicode As String

    'Networking
    Public Property NetworkAvailable As Boolean
    Public Property InternetAvailable As Boolean

    'Screen stuff
    Public Property MouseButtonsSwapped As Boolean
    Public Property MouseWheelExists As Boolean
    Public Property MouseWheelScrollLines As Integer
    Public Property MonitorCount As Integer
    Public Property ScreenBitsPerPixel As Integer
    Public Property ScreenDimensions As Size
    Public Property IsPrimaryScreen As Boolean

End Structure
