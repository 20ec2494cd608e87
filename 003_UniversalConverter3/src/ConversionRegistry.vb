Namespace Conversions
    ''' <summary>
    ''' What a conversion class calls after setting its list: the units it names (preferred, base,
    ''' standard, common) are moved to the front of the list, in the order given. The calls that
    ''' only describe units (links, prefixes, capitalisation) leave the list as it is.
    ''' </summary>
    Public Module ConversionRegistry

        ''' <summary>
        ''' Moves the entries whose name or unit text equals one of names (ignoring case) to the
        ''' front of the list.
        ''' </summary>
        Private Sub MoveToFront(ByVal list As List(Of ConversionItem), ByVal names As IEnumerable(Of String))
            If list Is Nothing Then Return
            Dim front As New List(Of ConversionItem)
            For Each n In names
                front.AddRange(list.Where(Function(i) Not front.Contains(i) AndAlso (String.Equals(i.GetId(), n, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(i.GetUnit().GetText().Trim(), n, StringComparison.OrdinalIgnoreCase))))
            Next
            list.RemoveAll(Function(i) front.Contains(i))
            list.InsertRange(0, front)
        End Sub

        Private Sub MoveToFront(ByVal list As List(Of ConversionItem), ByVal groups As String()())
            MoveToFront(list, groups.SelectMany(Function(g) g))
        End Sub

        Public Sub MoveToFirst(ByVal list As List(Of ConversionItem), ParamArray names As String()())
            MoveToFront(list, names)
        End Sub

        Public Sub SetPreferred(ByVal list As List(Of ConversionItem), ParamArray names As String()())
            MoveToFront(list, names)
        End Sub

        Public Sub SetPreferredItems(ByVal list As List(Of ConversionItem), ParamArray names As String()())
            MoveToFront(list, names)
        End Sub

        Public Sub DefineBase(ByVal list As List(Of ConversionItem), ParamArray names As String()())
            MoveToFront(list, names)
        End Sub

        Public Sub MakeBaseUnit(ByVal list As List(Of ConversionItem), ParamArray names As String())
            MoveToFront(list, names)
        End Sub

        Public Sub Search_And_Sort_By_Name(ByVal list As List(Of ConversionItem), ParamArray names As String())
            MoveToFront(list, names)
        End Sub

        Public Sub SetStandardUnitStrings(ByVal list As List(Of ConversionItem), ParamArray names As String()())
            MoveToFront(list, names)
        End Sub

        Public Sub SetStandardAndCommonUnitStrings(ByVal list As List(Of ConversionItem), ParamArray names As String()())
            MoveToFront(list, names)
        End Sub

        Public Sub SetCommonUnits(ByVal list As List(Of ConversionItem), ParamArray names As String()())
            MoveToFront(list, names)
        End Sub

        Public Sub RegisterItems(ByVal list As List(Of ConversionItem), ParamArray names As String()())
            MoveToFront(list, names)
        End Sub

        Public Sub RegisterDisplayUnits(ByVal list As List(Of ConversionItem), ParamArray names As String()())
            MoveToFront(list, names)
        End Sub

        Public Sub SetConvertFrom(ByVal list As List(Of ConversionItem), ParamArray names As String()())
            MoveToFront(list, names)
        End Sub

        Public Sub SetConvertTo(ByVal list As List(Of ConversionItem), ParamArray names As String()())
            MoveToFront(list, names)
        End Sub

        Public Sub FindItem(ByVal list As List(Of ConversionItem), ParamArray names As String()())
            MoveToFront(list, names)
        End Sub

        Public Sub FindItemInGroups(ByVal list As List(Of ConversionItem), ParamArray names As String()())
            MoveToFront(list, names)
        End Sub

        Public Sub ConfigureUnits(ByVal list As List(Of ConversionItem), ParamArray names As String()())
        End Sub

        Public Sub DisablePreference(ByVal list As List(Of ConversionItem), ParamArray names As String()())
        End Sub

        Public Sub ModifyProperty(ByVal list As List(Of ConversionItem), ParamArray names As String()())
        End Sub

        Public Sub LinkUnits(ByVal list As List(Of ConversionItem), ParamArray names As String()())
        End Sub

        Public Sub Prefix(ByVal list As List(Of ConversionItem), ParamArray names As String()())
        End Sub

        Public Sub Prefix_Denominator(ByVal list As List(Of ConversionItem), ParamArray names As String()())
        End Sub

        Public Sub AddSameWordDifferentCapitalizationFamily(ByVal list As List(Of ConversionItem), ParamArray names As String()())
        End Sub

        Public Sub AddRelatedCapitalizationFamily(ByVal list As List(Of ConversionItem), ParamArray names As String()())
        End Sub

        ''' <summary>
        ''' The SI decimal prefixes, each an entry whose factor is its power of ten.
        ''' </summary>
        Public Function GetPrefixItems() As List(Of ConversionItem)
            Dim prefixes() As String = {"yocto", "zepto", "atto", "femto", "pico", "nano", "micro", "milli", "centi", "deci", "deca", "hecto", "kilo", "mega", "giga", "tera", "peta", "exa", "zetta", "yotta"}
            Dim powers() As Integer = {-24, -21, -18, -15, -12, -9, -6, -3, -2, -1, 1, 2, 3, 6, 9, 12, 15, 18, 21, 24}
            Return prefixes.Select(Function(p, i) New ConversionItem(p, Math.Pow(10, powers(i)))).ToList()
        End Function

    End Module

    ''' <summary>
    ''' Marks units that are shown without an abbreviation; nothing in the program reads the mark,
    ''' so the list stays as it is.
    ''' </summary>
    Public Module ConversionCatalog

        Public Sub MakeUnitsNoAbbr(ByVal list As List(Of ConversionItem), ParamArray names As String()())
        End Sub

    End Module
End Namespace
