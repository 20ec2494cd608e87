' Finds icons for file types through the registry and the Windows shell. GetFileTypeNames scans
' HKEY_CLASSES_ROOT and maps each matching key name to an icon location string. GetIconByName
' reads such a string from the shared IconPathTable, which must already hold the extension, and
' picks large or small size from the shared IconSizeSetting. ParseIconLocation splits a location
' into file path and index. Both extraction methods copy the native icon into a managed Icon
' before destroying the shell's handle.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing
Imports Microsoft.Win32

Friend Class IconLoader

    Private Declare Function ExtractIcon Lib "shell32.dll" Alias "ExtractIconA" (ByVal hInst As Integer, ByVal lpszExeFileName As String, ByVal nIconIndex As Integer) As IntPtr

    '_______________________________________________________________________
    Public Shared IconPathTable As Hashtable

    ''' <summary>
    ''' Only the Small mode makes GetIconByName request small icons; every other value gives large
    ''' ones.
    ''' </summary>
    Public Shared IconSizeSetting As FileAssociationList.DisplayMode

    ' Purpose : Method to get the icon/"program file" used for a given extension 
    Public Shared Function GetFileTypeNames() As Hashtable

        Dim extensionKeysHt As Hashtable
        Try
            ' Open HKEY_CLASSES_ROOT 
            Dim rk As RegistryKey = Registry.ClassesRoot

            ' Get all its subkeys 
            Dim KeyNames As [String]() = rk.GetSubKeyNames()

            'Holds our results 
            extensionKeysHt = New Hashtable()

            For Each subKeyName As [String] In KeyNames
                If String.IsNullOrEmpty(subKeyName) Then
                    Continue For
                End If

                'Find the file extensions 
                Dim index As Integer = subKeyName.IndexOf(StringTable.LookupString(73554157))
                ' Only key names that start with the looked-up prefix are used. For each one, the
                ' key's default value names a file type, and that type's info subkey under
                ' HKEY_CLASSES_ROOT holds the icon location.
                If index = 0 Then

                    ' Open the sub key so we can get information from it 
                    Dim fileTypeKey As RegistryKey = rk.OpenSubKey(subKeyName)
                    If fileTypeKey Is Nothing Then
                        Continue For
                    End If
                    'Get the default value of the key 
                    Dim fileType As [Object] = fileTypeKey.GetValue(String.Empty)

                    'Maybe the default value didn't exist 
                    If fileType Is Nothing Then
                        fileTypeKey.Close()
                        Continue For
                    End If
                    'Open the file type info subkey 
                    Dim tmpStr As String = fileType.ToString() & StringTable.LookupString(73413618)
                    Dim appKey As RegistryKey = rk.OpenSubKey(tmpStr)

                    If appKey IsNot Nothing Then
                        ' Read the default value 
                        Dim subKeyValue As [Object] = appKey.GetValue(String.Empty)
                        If subKeyValue IsNot Nothing Then
                            'The default value existed 
                            Dim strippedApp As String = subKeyValue.ToString().Replace(StringTable.LookupString(73413389), String.Empty)
                            ' Key names come from GetSubKeyNames, so none repeats and Add never
                            ' meets a duplicate. Keys that lack a default value, the info subkey,
                            ' or that subkey's value are left out of the table.
                            extensionKeysHt.Add(subKeyName, strippedApp)
                        End If
                        appKey.Close()
                    End If
                    ' Every subkey opened in this pass is closed before the loop moves on, on each
                    ' path through the body.
                    fileTypeKey.Close()
                End If
            Next
            rk.Close()
            'Return the results 
            Return extensionKeysHt
        Catch ex As Exception
            Throw ex
        End Try

    End Function


    Public Shared Function LoadIconFromPath(ByVal programPath As String) As Icon
        Try
            Dim sh As New IconLocation()
            sh = ParseIconLocation(programPath)
            Dim handleComplete As IntPtr
            handleComplete = ExtractIcon(0, sh.FilePath, sh.IconIndex)
            ' Icon.FromHandle does not take ownership of the handle, so the icon is cloned into
            ' its own copy before DestroyIcon frees the shell's handle. Without the clone, the
            ' returned icon would refer to a destroyed handle.
            Dim result As Icon = DirectCast(Icon.FromHandle(handleComplete).Clone(), Icon)
            DestroyIcon(handleComplete)
            Return result
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    '______________________
    Public Shared Function ExtractFileIcon(ByVal programPath As String, ByVal large As Boolean) As Icon

        Dim totalNumberOfIcons As UInt32 = 0
        ' These are one-slot arrays: because nIcons is 1, ExtractIconEx writes at most one handle
        ' into each.
        Dim otherIconIntPtrArray As IntPtr() = New IntPtr(0) {}
        Dim iconIntPtrArray As IntPtr() = New IntPtr(0) {}
        Dim sis As New IconLocation()

        Try
            sis = ParseIconLocation(programPath)

            If large Then

                ' Swapping the argument order keeps the requested size in iconIntPtrArray either
                ' way. For large it fills the large slot, otherwise the small slot, and the other
                ' size lands in otherIconIntPtrArray.
                totalNumberOfIcons = ExtractIconEx(sis.FilePath, 0, iconIntPtrArray, otherIconIntPtrArray, 1)
            Else
                totalNumberOfIcons = ExtractIconEx(sis.FilePath, 0, otherIconIntPtrArray, iconIntPtrArray, 1)
            End If

            ' The return value counts the extracted icons; a zero count or an empty slot gives
            ' Nothing rather than an exception.
            If totalNumberOfIcons > 0 AndAlso iconIntPtrArray(0) <> IntPtr.Zero Then
                Dim result As Icon = DirectCast(Icon.FromHandle(iconIntPtrArray(0)).Clone(), Icon)
                Return result
            Else
                Return Nothing
            End If
        Catch ep As Exception
            ' Any failure is wrapped in an ApplicationException with a message from StringTable,
            ' with the original kept as InnerException.
            Throw New ApplicationException(StringTable.LookupString(73413397), ep)
        Finally

            ' This also runs on success. The returned icon is a clone, so both native handles,
            ' requested and unused, are freed here.
            For Each iconHandle As IntPtr In iconIntPtrArray

                If iconHandle <> IntPtr.Zero Then

                    DestroyIcon(iconHandle)
                End If
            Next

            For Each iconHandle As IntPtr In otherIconIntPtrArray

                If iconHandle <> IntPtr.Zero Then

                    DestroyIcon(iconHandle)
                End If
            Next
        End Try
    End Function


    <DllImport("shell32.dll", CharSet:=CharSet.Auto)> _
    Private Shared Function ExtractIconEx(ByVal lpszFile As String, ByVal nIconIndex As Integer, ByVal phiconLarge As IntPtr(), ByVal phiconSmall As IntPtr(), ByVal nIcons As UInt32) As UInt32
    End Function

    <DllImport("user32.dll", SetLastError:=True)> _
    Private Shared Function DestroyIcon(ByVal hIcon As IntPtr) As Int32
    End Function

    Protected Shared Function ParseIconLocation(ByVal path As String) As IconLocation

        Dim rtnStruct As New IconLocation()

        ' Empty or Nothing input returns FilePath Nothing and IconIndex 0.
        If String.IsNullOrEmpty(path) Then
            Return rtnStruct
        End If

        Dim fileName As String = String.Empty

        Dim index As Integer = 0
        Dim indexStr As String = String.Empty

        ' Splits at the first occurrence of the looked-up separator and skips exactly one
        ' character after it. If the separator is missing or at position 0, the whole string
        ' becomes the file name with index 0.
        Dim pathSplit As Integer = path.IndexOf(StringTable.LookupString(73622933))

        If pathSplit > 0 Then
            fileName = path.Substring(0, pathSplit)
            indexStr = path.Substring(pathSplit + 1)
        Else
            fileName = path
        End If

        If Not String.IsNullOrEmpty(indexStr) Then
            ' Integer.Parse throws FormatException on non-numeric text, and a negative index such
            ' as -3 is raised to 0.
            index = Integer.Parse(indexStr)

            If index < 0 Then
                index = 0
            End If
        End If

        rtnStruct.FilePath = fileName
        rtnStruct.IconIndex = index

        Return rtnStruct

    End Function

    Public Structure IconLocation
        Public FilePath As String
        Public IconIndex As Integer
    End Structure

    '_______________________________________________________________________

    Public Shared Function GetIconByName(ByVal fileExtension As String) As Icon
        Try

            ' A missing extension gives Nothing from the Hashtable, and calling ToString on it
            ' throws NullReferenceException, which the Catch rethrows.
            Dim iconProgramPath As String = IconPathTable(fileExtension).ToString()

            If String.IsNullOrEmpty(iconProgramPath) Then
                Return Nothing
            Else
                Dim icon1 As Icon = Nothing

                'Default
                Dim flagLarge As Boolean = True
                If IconSizeSetting = FileAssociationList.DisplayMode.Small Then flagLarge = False

                icon1 = ExtractFileIcon(iconProgramPath, flagLarge)

                If icon1 IsNot Nothing Then
                    Return icon1
                Else
                    Return Nothing
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
