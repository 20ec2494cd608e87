' Builds a five-entry ConversionItem table and assigns it to Items, then registers the first entry
' through ConversionRegistry.SetConvertTo. Convert delegates to NumericalConversion, and both unit
' lists come from the same table through BuildDisplayNames. GetConversionInfo puts together names,
' options and a default item found by unit name. The other members return constants.
Namespace Conversions
''' <summary>
''' Serializable requires every field reached from an instance, including Items, to be serializable.
''' </summary>
<Serializable()> _
Public NotInheritable Class ElectricDipoleMoment
    Inherits NumericalConversion
    Implements IConversion

    Public Sub New()
        MyBase.New()
        Dim list As New List(Of ConversionItem)
        ' The first two entries share factor 1.0, and the first one's name key is the one
        ' registered below.
        list.Add(New ConversionItem(StringTable.LookupString(73539005), 1.0, StringTable.LookupString(73539017)))
        list.Add(New ConversionItem(StringTable.LookupString(73539032), 1.0, StringTable.LookupString(73539058)))
        ' This is the smallest factor in the table, 3.33564095198152E-30.
        list.Add(New ConversionItem(StringTable.LookupString(73538829), 3.33564095198152E-30, StringTable.LookupString(73538833)))
        list.Add(New ConversionItem(StringTable.LookupString(73538842), 1.602176462E-21, StringTable.LookupString(73538885)))
        ' 1.602176462E-19 is exactly 100 times the factor of the entry above.
        list.Add(New ConversionItem(StringTable.LookupString(73538902), 1.602176462E-19, StringTable.LookupString(73538932)))
        ' Items must be assigned before SetConvertTo, which receives it.
        Me.Items = list

        ' Only the first entry is registered as a target, and there is no SetConvertFrom call.
        ConversionRegistry.SetConvertTo(Items, {StringTable.LookupString(73539005)})
    End Sub


    ''' <summary>
    ''' err is ByRef, so the base's error flag passes back to the caller.
    ''' </summary>
    Public Overloads Function Convert(ByVal host As IConversionHost, ByVal data As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal otherArgs As Object(), ByRef err As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(host, data, convertFrom, convertTo, otherArgs, err)
    End Function


    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73538939)
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim r As New ConversionPair
        Dim desc As String = StringTable.LookupString(73538200)
        r.SetSourceName(Name)
        r.SetTargetName(desc)
        r.SetOptions(GetConvertFromList().ToList())
        ' Find returns Nothing if no entry's trimmed unit name equals the looked-up string, and
        ' SetItem then receives Nothing.
        r.SetItem(Items.Find(Function(c) c.GetUnit().GetName().Trim() = StringTable.LookupString(73538172)))
        Return r
    End Function

    ''' <summary>
    ''' Built from Items each time it is called.
    ''' </summary>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(Items)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Both directions offer the same entries.
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' The constructor already builds all the state, so Initialize has nothing to do.
    ''' </summary>
    Public Sub Initialize(ByRef host As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property SupportsSave As Boolean Implements IConversion.SupportsSave
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property OverrideDefaultOpen As Boolean Implements IConversion.OverrideDefaultOpen
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property OverrideDefaultSave As Boolean Implements IConversion.OverrideDefaultSave
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' request is ByRef but is left as it is.
    ''' </summary>
    Public Sub BeforeSave(ByRef request As ConversionRequest, host As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(request As ConversionRequest, host As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property


    ''' <summary>
    ''' Returns Nothing rather than an empty array, so callers must test for Nothing first.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class

End Namespace
