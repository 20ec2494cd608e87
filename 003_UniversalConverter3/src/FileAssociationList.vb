Option Explicit On
Imports System.Text
Imports Microsoft.Win32

''' <summary>
''' A class designed to store file type filter entries inside a reusable
''' collection. Each entry holds a description and a pattern.
''' </summary>
''' <remarks></remarks>
Partial Public NotInheritable Class FileAssociationList

    ''' <summary>
    ''' Creates a new empty list.
    ''' </summary>
    ''' <remarks></remarks>
    Sub New()
        Me.m_filterDescriptors = New StringBuilder
        Me.m_filterCollection = New List(Of String)
        Me.m_filterDescriptors = New StringBuilder

    End Sub

    ''' <summary>
    ''' The stored entries
    ''' </summary>
    ''' <remarks></remarks>
    Private m_filterCollection As List(Of String)
    ''' <summary>
    ''' A string builder object used to build up the ToString
    ''' return value
    ''' </summary>
    ''' <remarks></remarks>
    Private m_filterDescriptors As StringBuilder

    ''' <summary>
    ''' Returns the current display mode.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDisplayMode() As DisplayMode
        ' The mode is held by IconLoader, not by this list, so every reader of IconLoader sees the
        ' same value.
        Return IconLoader.IconSizeSetting
    End Function

    ''' <summary>
    ''' Sets the current display mode.
    ''' </summary>
    ''' <param name="newDisplayMode"></param>
    ''' <remarks></remarks>
    Public Sub SetDisplayMode(ByVal newDisplayMode As DisplayMode)
        IconLoader.IconSizeSetting = newDisplayMode
    End Sub

    ''' <summary>
    ''' Returns the number of items in the collection
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCount() As Integer
        Return m_filterCollection.Count
    End Function

    ''' <summary>
    ''' Adds an item into the collection.
    ''' </summary>
    ''' <param name="item"></param>
    ''' <remarks></remarks>
    Public Sub AddItem(ByVal item As ItemKind)
        ' Entries are stored as the item's string value, and ContainsItem and the Remove methods
        ' look up that same string. No duplicate check is made.
        m_filterCollection.Add(FormatExtensions.GetStringValue(item))
    End Sub

    ''' <summary>
    ''' Adds a range of items into the collection.
    ''' </summary>
    ''' <param name="items"></param>
    ''' <remarks></remarks>
    Public Sub AddItems(ByVal items() As ItemKind)
        Dim item As ItemKind
        For Each item In items
            m_filterCollection.Add(FormatExtensions.GetStringValue(item))
        Next item
    End Sub

    ''' <summary>
    ''' Adds an entry for the extension, described by its registry description.
    ''' </summary>
    ''' <param name="filterExtension"></param>
    ''' <param name="appendSuffix"></param>
    ''' <remarks></remarks>
    Public Sub AddPattern(ByVal filterExtension As String, ByVal appendSuffix As Boolean)
        ' Normalises the extension to start with the same prefix GetRegistryValue adds, so input
        ' with or without that prefix builds the same entry.
        filterExtension = If(Not filterExtension.StartsWith(StringTable.LookupString(73554157)), StringTable.LookupString(73554157) + filterExtension, filterExtension)
        Dim description As String = String.Empty
        Try
            ' Any lookup failure counts as having no description.
            description = GetRegistryValue(filterExtension)
        Catch ex As Exception
            description = String.Empty
        End Try
        ' Without a registry description nothing is added and no error is raised, so GetCount may
        ' stay the same.
        If String.IsNullOrEmpty(description) Then Return

        If appendSuffix Then
            ' The suffix is appended at most once.
            description = If(Not description.EndsWith(StringTable.LookupString(73606051)), description + StringTable.LookupString(73606051), description)
        End If

        ' Strips leading and trailing spaces, dots and asterisks, so ".txt" and "*.txt" both
        ' become "txt".
        Dim filteredFilterDescriptor = filterExtension.Trim(" "c, "."c, "*"c)
        ' The entry is laid out as description, first separator, pattern, second separator,
        ' pattern. The Contains and Remove methods rebuild this same layout to find entries, so
        ' any change must be made in all of them.
        Dim fullFilterDescription = description.Trim() + StringTable.LookupString(73622638) + filteredFilterDescriptor + StringTable.LookupString(73622641) + filteredFilterDescriptor

        m_filterCollection.Add(fullFilterDescription)
    End Sub

    ''' <summary>
    ''' Adds a description and pattern entry to the collection
    ''' </summary>
    ''' <param name="filterDescriptor"></param>
    ''' <param name="addHistory"></param>
    ''' <remarks></remarks>
    Public Sub AddPairEntry(ByVal filterDescriptor As String, ByVal addHistory As String)
        ' VB treats Nothing as equal to an empty string here, so null arguments are ignored as
        ' well.
        If filterDescriptor <> String.Empty AndAlso addHistory <> String.Empty Then

            ' Uses the same trimming as AddPattern, so a pair entry and a pattern entry for the
            ' same extension share the pattern text.
            Dim filteredFilterDescriptor = addHistory.Trim(" ", ".", "*")
            Dim fullFilterDescription = filterDescriptor.Trim() + StringTable.LookupString(73622638) + filteredFilterDescriptor + StringTable.LookupString(73622641) + filteredFilterDescriptor

            m_filterCollection.Add(fullFilterDescription)
        End If
    End Sub

    ''' <summary>
    ''' Adds the entry built by the filter builder.
    ''' </summary>
    ''' <param name="source"></param>
    ''' <remarks></remarks>
    Public Sub AddFromSource(ByVal source As FileFilterBuilder)
        ' The built text is added as is, with no trimming and no duplicate check.
        m_filterCollection.Add(source.Build())
    End Sub

    ''' <summary>
    ''' Removes an item from the collection
    ''' </summary>
    ''' <param name="item"></param>
    ''' <remarks></remarks>
    Public Sub RemoveItem(ByVal item As ItemKind)
        ' List.Remove takes out only the first match, so an item added twice needs two removals.
        If Me.ContainsItem(item) Then
            m_filterCollection.Remove(FormatExtensions.GetStringValue(item))
        End If
    End Sub

    ''' <summary>
    ''' Removes the entry of the extension, with or without the description suffix.
    ''' </summary>
    ''' <param name="filterExtension"></param>
    ''' <remarks></remarks>
    Public Sub RemovePattern(ByVal filterExtension As String)
        filterExtension = If(Not filterExtension.StartsWith(StringTable.LookupString(73554157)), StringTable.LookupString(73554157) + filterExtension, filterExtension)
        Dim description As String = String.Empty
        Try
            description = GetRegistryValue(filterExtension)
        Catch ex As Exception
            description = String.Empty
        End Try
        If String.IsNullOrEmpty(description) Then Return

        ' Both spellings are tried because AddPattern appends the suffix only when appendSuffix is
        ' set. The no-suffix form drops one trailing character.
        Dim descriptionWithSuffix = If(Not description.EndsWith(StringTable.LookupString(73606051)), description + StringTable.LookupString(73606051), description)
        Dim descriptionNoSuffix = If(Not description.EndsWith(StringTable.LookupString(73606051)), description, description.Substring(0, description.Length - 1))

        Dim filteredFilterDescriptor = filterExtension.Trim(" "c, "."c, "*"c)

        Dim FullFilterDescriptionWithExtension = descriptionWithSuffix.Trim() + StringTable.LookupString(73622638) + filteredFilterDescriptor + StringTable.LookupString(73622641) + filteredFilterDescriptor
        Dim FullFilterDescriptionNoExtension = descriptionNoSuffix.Trim() + StringTable.LookupString(73622638) + filteredFilterDescriptor + StringTable.LookupString(73622641) + filteredFilterDescriptor

        ' Only one entry is removed, and the suffixed form takes priority.
        If m_filterCollection.Contains(FullFilterDescriptionWithExtension) Then
            m_filterCollection.Remove(FullFilterDescriptionWithExtension)
        ElseIf m_filterCollection.Contains(FullFilterDescriptionNoExtension) Then
            m_filterCollection.Remove(FullFilterDescriptionNoExtension)
        End If
    End Sub

    ''' <summary>
    ''' Removes the specified description and pattern entry from the collection.
    ''' </summary>
    ''' <param name="filterDescriptor"></param>
    ''' <param name="addHistory"></param>
    ''' <remarks></remarks>
    Public Sub RemovePairEntry(ByVal filterDescriptor As String, ByVal addHistory As String)
        If filterDescriptor <> String.Empty AndAlso addHistory <> String.Empty Then

            Dim filteredFilterDescriptor = addHistory.Trim(" ", ".", "*")
            Dim fullFilterDescriptor = filterDescriptor.Trim() + StringTable.LookupString(73622638) + filteredFilterDescriptor + StringTable.LookupString(73622641) + filteredFilterDescriptor

            ' Passes the trimmed values; ContainsPairEntry trims them again, which leaves them
            ' unchanged.
            If (ContainsPairEntry(filterDescriptor.Trim, filteredFilterDescriptor)) Then
                m_filterCollection.Remove(fullFilterDescriptor)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Removes an array of items from the collection
    ''' </summary>
    ''' <param name="items"></param>
    ''' <remarks></remarks>
    Public Sub RemoveItems(ByVal items() As ItemKind)
        Dim item As ItemKind
        For Each item In items
            If Me.ContainsItem(item) Then
                m_filterCollection.Remove(FormatExtensions.GetStringValue(item))
            End If
        Next item
    End Sub

    ''' <summary>
    ''' Clears all the items from the collection.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearItems()
        m_filterCollection.Clear()
        m_filterCollection = New List(Of String)
        m_filterDescriptors = New StringBuilder
    End Sub

    ''' <summary>
    ''' Returns true if the item exists
    ''' </summary>
    ''' <param name="item"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ContainsItem(ByVal item As ItemKind) As Boolean
        Return m_filterCollection.Contains(FormatExtensions.GetStringValue(item))
    End Function

    ''' <summary>
    ''' Returns true if the specified description and pattern entry is present.
    ''' </summary>
    ''' <param name="filterDescriptor"></param>
    ''' <param name="addHistory"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ContainsPairEntry(ByVal filterDescriptor As String, ByVal addHistory As String) As Boolean
        If filterDescriptor = String.Empty OrElse addHistory = String.Empty Then Return False

        Dim filteredFilterDescriptor = addHistory.Trim(" ", ".", "*")
        Dim fullfilterDescriptor = filterDescriptor.Trim() + StringTable.LookupString(73622638) + filteredFilterDescriptor + StringTable.LookupString(73622641) + filteredFilterDescriptor

        Return m_filterCollection.Contains(fullfilterDescriptor)
    End Function

    ''' <summary>
    ''' Returns true if an entry of the extension exists, with or without the description suffix.
    ''' </summary>
    ''' <param name="filterExtension"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ContainsPattern(ByVal filterExtension As String) As Boolean
        filterExtension = If(Not filterExtension.StartsWith(StringTable.LookupString(73554157)), StringTable.LookupString(73554157) + filterExtension, filterExtension)
        Dim description As String = String.Empty
        Try
            description = GetRegistryValue(filterExtension)
        Catch ex As Exception
            description = String.Empty
        End Try
        If String.IsNullOrEmpty(description) Then Return False

        Dim descriptionWithSuffix = If(Not description.EndsWith(StringTable.LookupString(73606051)), description + StringTable.LookupString(73606051), description)
        Dim descriptionNoSuffix = If(Not description.EndsWith(StringTable.LookupString(73606051)), description, description.Substring(0, description.Length - 1))

        Dim filteredFilterDescriptor = filterExtension.Trim(" "c, "."c, "*"c)

        Dim FullFilterDescriptionWithExtension = descriptionWithSuffix.Trim() + StringTable.LookupString(73622638) + filteredFilterDescriptor + StringTable.LookupString(73622641) + filteredFilterDescriptor
        Dim FullFilterDescriptionNoExtension = descriptionNoSuffix.Trim() + StringTable.LookupString(73622638) + filteredFilterDescriptor + StringTable.LookupString(73622641) + filteredFilterDescriptor

        If m_filterCollection.Contains(FullFilterDescriptionWithExtension) Then
            Return True
        End If
        If m_filterCollection.Contains(FullFilterDescriptionNoExtension) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns a string which contains all the items in the collection.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        ' Rebuilt on every call, so the text always matches the current entries. An empty list
        ' gives an empty string.
        m_filterDescriptors = New StringBuilder
        Dim item As String
        For Each item In m_filterCollection
            ' Each entry loses its outer spaces and pipes before the separator is appended. The
            ' final trim removes them from both ends of the whole result.
            m_filterDescriptors.Append(item.Trim(" "c, "|"c) + StringTable.LookupString(73622916))
        Next item

        Return m_filterDescriptors.ToString.Trim(" "c, "|"c)
    End Function

    ''' <summary>
    ''' Returns the pattern part of the specified item.
    ''' </summary>
    ''' <param name="item"></param>
    ''' <param name="extensionRequired"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetItemPattern(ByVal item As ItemKind, ByVal extensionRequired As Boolean) As String

        Dim itemAsString = FormatExtensions.GetStringValue(item)
        ' The pattern is the second pipe-separated field. For "Text Files|*.txt" the result is
        ' "txt", or ".txt" when extensionRequired is true.
        Dim splitString = itemAsString.Split("|"c)

        'exit if the value is less-than two because it is automatically
        'invalid in these cases.

        If splitString.Length < 2 Then Return Nothing

        ' Fields after the second are ignored.
        itemAsString = splitString(1)

        If (extensionRequired = False) Then
            Return itemAsString.Trim(".", "*")
        Else
            Return itemAsString.Trim("*")
        End If
    End Function


    ''' <summary>
    ''' Returns the pattern part of the string that is passed in.
    ''' </summary>
    ''' <param name="item"></param>
    ''' <param name="extensionRequired"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPatternPart(ByVal item As String, ByVal extensionRequired As Boolean) As String

        Dim itemAsString = item
        ' Follows the same rules as GetItemPattern; a null item throws on Split.
        Dim splitString = itemAsString.Split("|"c)

        'exit if the value is less-than two because it is automatically
        'invalid in these cases.

        If splitString.Length < 2 Then Return Nothing

        itemAsString = splitString(1)

        If (extensionRequired = False) Then
            Return itemAsString.Trim(".", "*")
        Else
            Return itemAsString.Trim("*")
        End If
    End Function


    ''' <summary>
    ''' Returns the description part of the specified item.
    ''' </summary>
    ''' <param name="item"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetItemKey(ByVal item As ItemKind) As String

        Dim itemAsString = FormatExtensions.GetStringValue(item)
        ' Splits on the separator AddPattern puts after the description, so for entries built here
        ' the key is the description text.
        Dim splitString = itemAsString.Split(New [String]() {StringTable.LookupString(73622638)}, StringSplitOptions.None)

        'exit if the value is less-than two because it is automatically
        'invalid in these cases.

        If splitString.Length < 2 Then Return Nothing

        Return splitString(0)

    End Function


    ''' <summary>
    ''' Returns the description part of the string that is passed in.
    ''' </summary>
    ''' <param name="item"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetKeyFromText(ByVal item As String) As String

        Dim itemAsString = item
        Dim splitString = itemAsString.Split(New [String]() {StringTable.LookupString(73622638)}, StringSplitOptions.None)

        'exit if the value is less-than two because it is automatically
        'invalid in these cases.

        If splitString.Length < 2 Then Return Nothing

        Return splitString(0)

    End Function

    ''' <summary>
    ''' Gets the one-based position of the item, or 1 if it is not present.
    ''' </summary>
    ''' <param name="item"></param>
    ''' <returns></returns>
    Public Function GetItemPosition(ByVal item As ItemKind) As Integer
        ' An absent item returns 1, the same as the first entry, so the result cannot tell the two
        ' apart.
        If m_filterCollection.IndexOf(FormatExtensions.GetStringValue(item)) > -1 Then
            Return m_filterCollection.IndexOf(FormatExtensions.GetStringValue(item)) + 1
        Else
            Return 1
        End If
    End Function

    ''' <summary>
    ''' Gets the one-based position of the entry, or 1 if it is not present.
    ''' </summary>
    ''' <param name="filter"></param>
    ''' <returns></returns>
    Public Function GetTextPosition(ByVal filter As String) As Integer

        If m_filterCollection.IndexOf(filter) > -1 Then
            Return m_filterCollection.IndexOf(filter) + 1
        Else
            Return 1
        End If
    End Function

    ''' <summary>
    ''' Returns the first item in the collection.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFirstEntry() As String
        ' An empty list returns an empty string, never Nothing.
        If m_filterCollection.Count > 0 Then
            Return Me.m_filterCollection(0)
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Returns the last item in the collection
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLastEntry() As String
        If m_filterCollection.Count > 0 Then
            Return Me.m_filterCollection(m_filterCollection.Count - 1)
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Reloads the known file types and returns their keys. If the extension
    ''' is not required then "." is trimmed from the start of each key.
    ''' </summary>
    ''' <param name="ExtensionRequired">Whether or not the extension is required</param>
    ''' <returns>List of Strings</returns>
    ''' <remarks></remarks>
    Public Function GetKeyNames(ByVal ExtensionRequired As Boolean) As List(Of String)
        Dim PseudoCollection As New List(Of String)
        ' Every call reloads the shared table that GetItemValue and GetValueByKey read.
        IconLoader.IconPathTable = IconLoader.GetFileTypeNames()
        Dim i As Object

        For Each i In IconLoader.IconPathTable.Keys
            If ExtensionRequired = True Then
                PseudoCollection.Add(DirectCast(i, String))
            Else
                ' TrimStart removes every leading dot, so ".txt" becomes "txt".
                PseudoCollection.Add(DirectCast(i, String).TrimStart("."c))
            End If
        Next i
        Return PseudoCollection
    End Function

    ''' <summary>
    ''' Gets the icon of the pattern of the specified item.
    ''' </summary>
    ''' <param name="Item"></param>
    ''' <returns>Icon</returns>
    ''' <remarks></remarks>
    Public Function GetItemIcon(ByVal Item As ItemKind) As Icon
        Dim extensions As List(Of String) = GetKeyNames(True)
        Try
            ' A malformed item makes GetItemPattern return Nothing. The exception that follows is
            ' caught and Nothing is returned.
            Dim GetExtension As String = Me.GetItemPattern(Item, True)
            Return IconLoader.GetIconByName(If(Not GetExtension.StartsWith(StringTable.LookupString(73554157)), StringTable.LookupString(73554157) + GetExtension, GetExtension))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Gets the icon of the specified extension.
    ''' </summary>
    ''' <param name="Item"></param>
    ''' <returns>Icon</returns>
    ''' <remarks></remarks>
    Public Function GetIconByPath(ByVal Item As String) As Icon
        Try
            Return IconLoader.GetIconByName(If(Not Item.StartsWith(StringTable.LookupString(73554157)), StringTable.LookupString(73554157) + Item, Item))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Gets the registry description of the pattern of the specified item.
    ''' </summary>
    ''' <param name="Item"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRegistryDescription(ByVal Item As ItemKind) As String
        Dim description As String = String.Empty
        ' This call is outside any Try, so a malformed item raises an exception to the caller.
        Dim GetExtension As String = Me.GetItemPattern(Item, True)
        GetExtension = If(Not GetExtension.StartsWith(StringTable.LookupString(73554157)), StringTable.LookupString(73554157) + GetExtension, GetExtension)

        ' Scans every top-level class key by name, so each call walks the whole list.
        For Each keyName As String In Registry.ClassesRoot.GetSubKeyNames()
            If String.IsNullOrEmpty(keyName) Then Continue For
            If keyName = GetExtension Then
                Dim keyValue As String = String.Empty
                Try
                    ' A missing key or default value throws here, and the description found so far
                    ' is returned.
                    Using subKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyName)
                        keyValue = subKey.GetValue(String.Empty).ToString()
                    End Using
                Catch ex As Exception
                    Return description
                End Try
                ' An empty default value ends the search and keeps any description already found.
                If keyValue.Length = 0 Then Exit For
                If description.Length = 0 Then
                    ' The first match's value becomes the next key name to look for, so a later
                    ' key of that name supplies the final description. For example, key ".abc"
                    ' with value "abcfile", then key "abcfile" with value "Abc Document", gives
                    ' "Abc Document". If no such key follows in the enumeration, the first value
                    ' is returned.
                    description = keyValue
                    GetExtension = description
                Else
                    If keyValue.Length <= 0 Then Exit For
                    description = keyValue
                    Exit For
                End If
            End If
        Next
        Return description
    End Function

    ''' <summary>
    ''' Gets the registry description of the specified extension.
    ''' </summary>
    ''' <param name="Item"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRegistryValue(ByVal Item As String) As String
        Dim description As String = String.Empty
        Item = If(Not Item.StartsWith(StringTable.LookupString(73554157)), StringTable.LookupString(73554157) + Item, Item)

        ' Same two-step lookup as GetRegistryDescription, starting from the prefixed extension.
        For Each keyName As String In Registry.ClassesRoot.GetSubKeyNames()
            If String.IsNullOrEmpty(keyName) Then Continue For
            If keyName = Item Then
                Dim keyValue As String = String.Empty
                Try
                    Using subKey As RegistryKey = Registry.ClassesRoot.OpenSubKey(keyName)
                        keyValue = subKey.GetValue(String.Empty).ToString()
                    End Using
                Catch ex As Exception
                    Return description
                End Try
                If keyValue.Length = 0 Then Exit For
                If description.Length = 0 Then
                    description = keyValue
                    Item = description
                Else
                    If keyValue.Length <= 0 Then Exit For
                    description = keyValue
                    Exit For
                End If
            End If
        Next
        Return description
    End Function

    ''' <summary>
    ''' Gets the stored value for the pattern of the specified item.
    ''' </summary>
    ''' <param name="Item"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetItemValue(ByVal Item As ItemKind) As Object
        ' Get the full extension name first
        Dim GetExtension As String = Me.GetItemPattern(Item, True)
        GetExtension = If(Not GetExtension.StartsWith(StringTable.LookupString(73554157)), StringTable.LookupString(73554157) + GetExtension, GetExtension)

        ' Reads the table as last loaded by GetKeyNames; it is not reloaded here.
        Return IconLoader.IconPathTable(CType(GetExtension, Object))
    End Function

    ''' <summary>
    ''' Gets the stored value for the extension passed in.
    ''' </summary>
    ''' <param name="Item"></param>
    ''' <returns></returns>
    Public Function GetValueByKey(ByVal Item As String) As Object
        ' Get the full extension name first
        Dim GetExtension As String = Item
        GetExtension = If(Not GetExtension.StartsWith(StringTable.LookupString(73554157)), StringTable.LookupString(73554157) + GetExtension, GetExtension)
        Return IconLoader.IconPathTable(CType(GetExtension, Object))
    End Function

End Class
