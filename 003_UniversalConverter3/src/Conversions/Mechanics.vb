' Defines seven sealed unit tables, one per class. Each constructor fills a local list of
' ConversionItem entries (a looked-up name, a numeric factor and a unit made from looked-up text)
' and hands it to the inherited AddConversionFamily. Four of the classes then pass the inherited
' List to ConversionRegistry to group names that differ only in capitalization. Every Convert call
' forwards unchanged to NumericalConversion.Convert, so the shared arithmetic lives in the base
' class, and each class differs only in its table, its Name and description keys and, in five
' classes, the default item that GetConversionInfo picks. GetConversionInfo and the option lists
' read List, so they depend on the constructor having run AddConversionFamily first.
Namespace Conversions
#Region "Viscosity"
''' <summary>
''' Serializable lets the runtime formatters persist instances, which also requires
''' NumericalConversion and every field it holds to be serializable; NotInheritable stops further
''' subclassing, so this table is final.
''' </summary>
<Serializable()> _
Public NotInheritable Class ViscosityDynamic
    Inherits NumericalConversion
    Implements IConversion

#Region "Conversions"

    ''' <summary>
    ''' The table is built once per instance: entries are gathered locally and handed over in a
    ''' single call, so the order written here is the order AddConversionFamily receives.
    ''' </summary>
    Public Sub New()
        ' The base constructor runs before any entry exists, so the base state is ready when
        ' AddConversionFamily and the registry calls touch List.
        MyBase.New()
        Dim Items As New List(Of ConversionItem)
        ' Factor 1.0; any other entry with an equal factor gives identical results in arithmetic
        ' that uses only the factor. CType to Unit needs a String conversion defined on Unit.
        Items.Add(New ConversionItem(StringTable.LookupString(73602338), 1.0, CType(StringTable.LookupString(73602366), Unit)))
        ' 9.80665 times the 1.0 entries.
        Items.Add(New ConversionItem(StringTable.LookupString(73602383), 9.80665, CType(StringTable.LookupString(73602416), Unit)))
        ' The second entry with factor 1.0, under its own name and unit keys; its name key is also
        ' the last argument of AddRelatedCapitalizationFamily below.
        Items.Add(New ConversionItem(StringTable.LookupString(73601673), 1.0, CType(StringTable.LookupString(73601706), Unit)))
        ' In VB, 1 / 10.0 is Double division giving 0.1, the same Double as the next literal and
        ' the later 1 / 10.0 entry, so three entries share one factor.
        Items.Add(New ConversionItem(StringTable.LookupString(73601735), (1 / 10.0), CType(StringTable.LookupString(73601763), Unit)))
        ' The name key here is the one later passed to AddSameWordDifferentCapitalizationFamily,
        ' so the registry gets exactly this item's name text.
        Items.Add(New ConversionItem(StringTable.LookupString(73601542), 0.1, CType(StringTable.LookupString(73603624), Unit)))
        ' 6894.757293168 is 144 times the next factor: 47.88025898 × 144 ≈ 6894.7572931.
        Items.Add(New ConversionItem(StringTable.LookupString(73601546), 6894.757293168, CType(StringTable.LookupString(73601591), Unit)))
        ' This factor appears again further down under name key 73601796, and 1.488163944 likewise
        ' repeats, so equal factors do not imply equal names.
        Items.Add(New ConversionItem(StringTable.LookupString(73601610), 47.88025898, CType(StringTable.LookupString(73601655), Unit)))
        ' 47.88025898 / 1.488163944 ≈ 32.174, the ratio between this entry and the one above.
        Items.Add(New ConversionItem(StringTable.LookupString(73601930), 1.488163944, CType(StringTable.LookupString(73601963), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73601998), 1 / 10.0, CType(StringTable.LookupString(73602019), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73601796), 47.88025898, CType(StringTable.LookupString(73601811), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73601842), 1.488163944, CType(StringTable.LookupString(73601866), Unit)))
        ' 0.000413379 × 3600 ≈ 1.48816, so this factor is about 1/3600 of the 1.488163944 entries.
        Items.Add(New ConversionItem(StringTable.LookupString(73601901), 0.000413379, CType(StringTable.LookupString(73601915), Unit)))

        ' Hands the finished table to the base class; the registry calls that follow pass List, so
        ' they must stay after this call.
        AddConversionFamily(Items)
        ' The single-element array holds the name of the 0.1 entry keyed 73601542; looking up the
        ' same key keeps the text identical to that item's name.
        ConversionRegistry.AddSameWordDifferentCapitalizationFamily(List, {StringTable.LookupString(73601542)})
        ' The second array holds the name key of the second 1.0 entry (73601673); the first key,
        ' 73540397, is not the name of any entry in this table.
        ConversionRegistry.AddRelatedCapitalizationFamily(List, {StringTable.LookupString(73540397)}, {StringTable.LookupString(73601673)})
    End Sub

#End Region

    ''' <summary>
    ''' Passes every argument straight to NumericalConversion.Convert. Modified is ByRef here, so a
    ''' value the base sets reaches the caller only if the base parameter is ByRef as well.
    ''' </summary>
    Public Function Convert(ByVal args As IConversionHost, ByVal PriorInput As Object, ByVal current As Object, ByVal other As Object, ByVal UserArgs() As Object, ByRef Modified As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(args, PriorInput, current, other, UserArgs, Modified)
    End Function

    ''' <summary>
    ''' Looked up on every read rather than stored; GetConversionInfo uses it as the source name.
    ''' </summary>
    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73601182)
        End Get
    End Property

    ''' <summary>
    ''' Packages this table for the host: the source name from Name, the target name from a separate
    ''' description key, the options from the display names, and a default item.
    ''' </summary>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim ToReturn As New ConversionPair
        Dim Description As String = StringTable.LookupString(73601200)
        ToReturn.SetSourceName(Name)
        ToReturn.SetTargetName(Description)
        ' ToList copies the array into a new List(Of String), so the pair does not hold the array
        ' returned by GetConvertFromList.
        ToReturn.SetOptions(GetConvertFromList.ToList)
        ' List.Find returns the first item whose unit default, trimmed, equals the looked-up text,
        ' so among entries with the same unit the earlier one wins; if none matches, SetItem gets
        ' Nothing. Only the unit side is trimmed.
        ToReturn.SetItem(List.Find(Function(a) a.GetUnit.GetDefault.Trim = StringTable.LookupString(73600723)))
        Return ToReturn
    End Function

    ''' <summary>
    ''' The names are rebuilt from List on each call through the shared BuildDisplayNames, so they
    ''' follow the order List holds.
    ''' </summary>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(List)
    End Function

    ''' <summary>
    ''' The same list serves both sides, so any item can be chosen as either source or target.
    ''' </summary>
    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Empty because the constructor has already built everything; the ByRef args is never
    ''' reassigned.
    ''' </summary>
    Public Sub Initialize(ByRef args As IConversionHost) Implements IConversion.Initialize

    End Sub

#Region "Additional Support"

    ''' <summary>
    ''' Returns String.Empty rather than Nothing, so a caller can use the text without a null check.
    ''' </summary>
    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            Return String.Empty
        End Get
    End Property

    ''' <summary>
    ''' A constant answer that reads no state, so it is the same for every instance.
    ''' </summary>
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
    ''' No-op; the ByRef args is left as the caller passed it.
    ''' </summary>
    Public Sub BeforeSave(ByRef args As ConversionRequest, e As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal args As ConversionRequest, e As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    ''' <summary>
    ''' False; the code here only reads the in-memory table and StringTable lookups.
    ''' </summary>
    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing rather than an empty array, so a caller that loops over the result must test
    ''' for Nothing first.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    ''' <summary>
    ''' Nothing to release, matching the empty Initialize.
    ''' </summary>
    Public Sub DeInitialize(ByRef args As IConversionHost) Implements IConversion.DeInitialize

    End Sub

#End Region

End Class

''' <summary>
''' Built the same way as ViscosityDynamic, with eight entries and one capitalization registration.
''' </summary>
<Serializable()> _
Public NotInheritable Class ViscosityKinematic
    Inherits NumericalConversion
    Implements IConversion

#Region "Conversions"

    ''' <summary>
    ''' As in the other tables, the entry order here is the order AddConversionFamily receives.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Dim Items As New List(Of ConversionItem)
        ' Factor 1.0; the entries below are fractions of it.
        Items.Add(New ConversionItem(StringTable.LookupString(73600738), 1.0, CType(StringTable.LookupString(73600516), Unit)))
        ' 1 / 3600.0 ≈ 0.000277778.
        Items.Add(New ConversionItem(StringTable.LookupString(73600520), 1 / 3600.0, CType(StringTable.LookupString(73600544), Unit)))
        ' 1.0 / 10000 is Double division giving 0.0001, the same Double as the literal 0.0001 on
        ' the last entry, so those two entries are interchangeable numerically.
        Items.Add(New ConversionItem(StringTable.LookupString(73600564), 1.0 / 10000, CType(StringTable.LookupString(73600587), Unit)))
        ' 1.0 / 1000000 = 0.000001.
        Items.Add(New ConversionItem(StringTable.LookupString(73600600), 1.0 / 1000000, CType(StringTable.LookupString(73600639), Unit)))
        ' 0.09290304 / 3600 = 0.0000258064, the next factor; 0.00064516 × 144 = 0.09290304 ties
        ' the entry after that to this one.
        Items.Add(New ConversionItem(StringTable.LookupString(73600908), 0.09290304, CType(StringTable.LookupString(73600933), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73600938), 0.0000258064, CType(StringTable.LookupString(73600961), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73600982), 0.00064516, CType(StringTable.LookupString(73601007), Unit)))
        ' Its name key is the one registered below, after AddConversionFamily has run.
        Items.Add(New ConversionItem(StringTable.LookupString(73601020), 0.0001, CType(StringTable.LookupString(73600769), Unit)))

        AddConversionFamily(Items)
        ' Only this table's last entry name goes to the capitalization family.
        ConversionRegistry.AddSameWordDifferentCapitalizationFamily(List, {StringTable.LookupString(73601020)})
    End Sub

#End Region

    ''' <summary>
    ''' Same pass-through as ViscosityDynamic.Convert.
    ''' </summary>
    Public Function Convert(ByVal args As IConversionHost, ByVal PriorInput As Object, ByVal current As Object, ByVal other As Object, ByVal UserArgs() As Object, ByRef Modified As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(args, PriorInput, current, other, UserArgs, Modified)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73600779)
        End Get
    End Property

    ''' <summary>
    ''' Same layout as ViscosityDynamic.GetConversionInfo; only the lookup keys differ.
    ''' </summary>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim ToReturn As New ConversionPair
        Dim Description As String = StringTable.LookupString(73600815)
        ToReturn.SetSourceName(Name)
        ToReturn.SetTargetName(Description)
        ToReturn.SetOptions(GetConvertFromList.ToList)
        ' The first entry whose trimmed unit text matches key 73600247 becomes the default; with
        ' no match the item is Nothing.
        ToReturn.SetItem(List.Find(Function(a) a.GetUnit.GetDefault.Trim = StringTable.LookupString(73600247)))
        Return ToReturn
    End Function

    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(List)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Empty; nothing in this class needs per-host setup.
    ''' </summary>
    Public Sub Initialize(ByRef args As IConversionHost) Implements IConversion.Initialize

    End Sub

#Region "Additional Support"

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

    Public Sub BeforeSave(ByRef args As ConversionRequest, e As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal args As ConversionRequest, e As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Nothing, not an empty array, as in every class here.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef args As IConversionHost) Implements IConversion.DeInitialize

    End Sub

#End Region

End Class

''' <summary>
''' A three-entry table with no capitalization registration.
''' </summary>
<Serializable()> _
Public NotInheritable Class VolExpansionCoefficient
    Inherits NumericalConversion
    Implements IConversion

#Region "Conversions"

    Public Sub New()
        MyBase.New()
        Dim Items As New List(Of ConversionItem)
        ' Factor 1.0.
        Items.Add(New ConversionItem(StringTable.LookupString(73600250), 1.0, CType(StringTable.LookupString(73600037), Unit)))
        ' 1000 times the first entry.
        Items.Add(New ConversionItem(StringTable.LookupString(73600056), 1000, CType(StringTable.LookupString(73600100), Unit)))
        ' 16.0184634 times the first entry.
        Items.Add(New ConversionItem(StringTable.LookupString(73600127), 16.0184634, CType(StringTable.LookupString(73600414), Unit)))

        ' No ConversionRegistry call follows, so no capitalization family is set up for these
        ' names.
        AddConversionFamily(Items)
    End Sub

#End Region

    ''' <summary>
    ''' Pass-through to the base Convert, as in the tables above.
    ''' </summary>
    Public Function Convert(ByVal args As IConversionHost, ByVal PriorInput As Object, ByVal current As Object, ByVal other As Object, ByVal UserArgs() As Object, ByRef Modified As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(args, PriorInput, current, other, UserArgs, Modified)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73600435)
        End Get
    End Property

    ''' <summary>
    ''' Picks the default item by unit text key 73599771, first match wins.
    ''' </summary>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim ToReturn As New ConversionPair
        Dim Description As String = StringTable.LookupString(73600476)
        ToReturn.SetSourceName(Name)
        ToReturn.SetTargetName(Description)
        ToReturn.SetOptions(GetConvertFromList.ToList)
        ' If no unit text matches, SetItem receives Nothing.
        ToReturn.SetItem(List.Find(Function(a) a.GetUnit.GetDefault.Trim = StringTable.LookupString(73599771)))
        Return ToReturn
    End Function

    ''' <summary>
    ''' Shared by both option lists via GetConvertToList.
    ''' </summary>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(List)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        Return GetConvertFromList()
    End Function

    Public Sub Initialize(ByRef args As IConversionHost) Implements IConversion.Initialize

    End Sub

#Region "Additional Support"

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

    Public Sub BeforeSave(ByRef args As ConversionRequest, e As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal args As ConversionRequest, e As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef args As IConversionHost) Implements IConversion.DeInitialize

    End Sub

#End Region

End Class

#End Region

#Region "Volume"

''' <summary>
''' The largest table, with fifty-nine entries; several share factors, units or name keys with
''' VolumeDry and VolumeLumber.
''' </summary>
<Serializable()> _
Public NotInheritable Class VolumeCapacity
    Inherits NumericalConversion
    Implements IConversion

#Region "Conversion"

    ''' <summary>
    ''' Entry order matters for Find in GetConversionInfo, since the first matching unit wins.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Dim Items As New List(Of ConversionItem)
        ' Factor 1.0 with name and unit keys that VolumeLumber's first entry also uses, also at
        ' 1.0.
        Items.Add(New ConversionItem(StringTable.LookupString(73599804), 1.0, CType(StringTable.LookupString(73599822), Unit)))
        ' 1000000000.0 is a Double literal; the entries that divide by integer literals still get
        ' Double results, because VB's / always divides as Double.
        Items.Add(New ConversionItem(StringTable.LookupString(73599824), 1000000000.0, CType(StringTable.LookupString(73599854), Unit)))
        ' 1.0 / 1000 = 0.001, the same factor as the entry keyed 73599198 two lines on.
        Items.Add(New ConversionItem(StringTable.LookupString(73599857), 1.0 / 1000, CType(StringTable.LookupString(73599119), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73599122), 1.0 / 1000000, CType(StringTable.LookupString(73599145), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73599164), 1.0 / 1000000000, CType(StringTable.LookupString(73599179), Unit)))
        ' Name key 73599198 and unit key 73645996 also head VolumeDry with factor 1.0, so
        ' VolumeDry factors read about 1000 times the matching ones here.
        Items.Add(New ConversionItem(StringTable.LookupString(73599198), 1.0 / 1000, CType(StringTable.LookupString(73645996), Unit)))
        ' No unit is supplied for this entry; its factor 0.000001 equals the 1.0 / 1000000 entry
        ' above.
        Items.Add(New ConversionItem(StringTable.LookupString(73599202), 1 / 1000000.0, CType(Nothing, Unit)))
        ' 1 / 20000000.0 = 0.00000005.
        Items.Add(New ConversionItem(StringTable.LookupString(73599211), (1 / 20000000.0), CType(Nothing, Unit)))
        ' Three consecutive entries share unit key 73598985, so unit text alone does not tell them
        ' apart.
        Items.Add(New ConversionItem(StringTable.LookupString(73599230), 0.158987295, CType(StringTable.LookupString(73598985), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73599004), 0.119240471, CType(StringTable.LookupString(73598985), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73599022), 0.16365924, CType(StringTable.LookupString(73598985), Unit)))
        ' 0.003785412 / 4 ≈ 0.000946353, / 8 ≈ 0.000473176 and / 16 ≈ 0.000236588, matching three
        ' entries further down.
        Items.Add(New ConversionItem(StringTable.LookupString(73599032), 0.003785412, CType(StringTable.LookupString(73599050), Unit)))
        ' 0.00454609 / 4 ≈ 0.001136523, / 8 ≈ 0.000568261 and / 16 ≈ 0.000284131, the partner
        ' series under the same unit keys.
        Items.Add(New ConversionItem(StringTable.LookupString(73599069), 0.00454609, CType(StringTable.LookupString(73599050), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73599087), 0.000946353, CType(StringTable.LookupString(73599096), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73599362), 0.001136523, CType(StringTable.LookupString(73599096), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73599379), 0.000473176, CType(StringTable.LookupString(73603687), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73599395), 0.000568261, CType(StringTable.LookupString(73603687), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73599411), 0.000236588, CType(StringTable.LookupString(73599426), Unit)))
        ' An exact 0.00025 between two series values sharing unit key 73599426.
        Items.Add(New ConversionItem(StringTable.LookupString(73599445), 0.00025, CType(StringTable.LookupString(73599426), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73599456), 0.000284131, CType(StringTable.LookupString(73599426), Unit)))
        ' 0.003785412 / 128 ≈ 0.000029574.
        Items.Add(New ConversionItem(StringTable.LookupString(73599479), 0.000029574, CType(StringTable.LookupString(73599246), Unit)))
        ' 0.00454609 / 160 ≈ 0.000028413.
        Items.Add(New ConversionItem(StringTable.LookupString(73599251), 0.000028413, CType(StringTable.LookupString(73599246), Unit)))
        ' 0.003785412 / 256 ≈ 0.000014787; the entry after next is 0.00454609 / 256 ≈ 0.000017758.
        Items.Add(New ConversionItem(StringTable.LookupString(73599274), 0.000014787, CType(StringTable.LookupString(73599296), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73599316), 0.000015, CType(StringTable.LookupString(73599296), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73599342), 0.000017758, CType(StringTable.LookupString(73599296), Unit)))
        ' 0.003785412 / 384 ≈ 0.000009858; the next entry is 0.00454609 / 384 ≈ 0.000011839.
        Items.Add(New ConversionItem(StringTable.LookupString(73598596), 0.000009858, CType(StringTable.LookupString(73598620), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73598626), 0.000011839, CType(StringTable.LookupString(73598620), Unit)))
        ' 0.003785412 / 768 ≈ 0.000004929; the entry after next is 0.00454609 / 768 ≈ 0.000005919.
        Items.Add(New ConversionItem(StringTable.LookupString(73598650), 0.000004929, CType(StringTable.LookupString(73598678), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73598681), 0.000005, CType(StringTable.LookupString(73598678), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73598705), 0.000005919, CType(StringTable.LookupString(73598678), Unit)))
        ' 0.003785412 / 32 ≈ 0.000118294; the next is 0.00454609 / 32 ≈ 0.000142065.
        Items.Add(New ConversionItem(StringTable.LookupString(73598477), 0.000118294, CType(StringTable.LookupString(73598493), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73598503), 0.000142065, CType(StringTable.LookupString(73598493), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73598519), 0.000000062, CType(StringTable.LookupString(73598528), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73598549), 0.000000059, CType(StringTable.LookupString(73598528), Unit)))
        ' 4.1681818254406E+9, far above the other factors apart from the last entry.
        Items.Add(New ConversionItem(StringTable.LookupString(73598566), 4.1681818254406E+9, CType(StringTable.LookupString(73598583), Unit)))
        ' 0.764554858 ≈ 27 × 0.028316847, the next entry's factor.
        Items.Add(New ConversionItem(StringTable.LookupString(73598586), 0.764554858, CType(StringTable.LookupString(73598859), Unit)))
        ' 0.028316847 ≈ 1728 × 0.000016387; VolumeLumber uses the same two name keys with more
        ' digits.
        Items.Add(New ConversionItem(StringTable.LookupString(73598878), 0.028316847, CType(StringTable.LookupString(73598895), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73598898), 0.000016387, CType(StringTable.LookupString(73598915), Unit)))
        ' 2.831684659 ≈ 100 × 0.028316847; the next two entries repeat it without a unit.
        Items.Add(New ConversionItem(StringTable.LookupString(73598934), 2.831684659, CType(StringTable.LookupString(73598945), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73598960), 2.831684659, CType(Nothing, Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73598970), 2.831684659, CType(Nothing, Unit)))
        ' 1233.481837548 and the next 1233.489238468 differ by about 0.0074 and share unit key
        ' 73598755.
        Items.Add(New ConversionItem(StringTable.LookupString(73598739), 1233.481837548, CType(StringTable.LookupString(73598755), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73598782), 1233.489238468, CType(StringTable.LookupString(73598755), Unit)))
        ' 102.790153129 times the 1.0 entry.
        Items.Add(New ConversionItem(StringTable.LookupString(73598802), 102.790153129, CType(StringTable.LookupString(73598818), Unit)))
        ' 10.0, 1.0 and 0.1 step by tens. The next entry has the factor that lookup 73570214 has
        ' in VolumeLumber.
        Items.Add(New ConversionItem(StringTable.LookupString(73598845), 10.0, CType(StringTable.LookupString(73598093), Unit)))
        ' Factor 1.0, a second entry equal to the first in arithmetic.
        Items.Add(New ConversionItem(StringTable.LookupString(73598097), 1.0, CType(StringTable.LookupString(73598117), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73598127), 0.1, CType(StringTable.LookupString(73598143), Unit)))
        ' Here the entry has unit key 73645149, while VolumeLumber gives the same name no unit.
        Items.Add(New ConversionItem(StringTable.LookupString(73570214), 3.624556363, CType(StringTable.LookupString(73645149), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73598146), 0.95392377, CType(Nothing, Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73598164), 0.238480942, CType(Nothing, Unit)))
        ' 0.002359737 matches VolumeLumber's 0.002359737216 to the digits shown, under a different
        ' name key.
        Items.Add(New ConversionItem(StringTable.LookupString(73598171), 0.002359737, CType(Nothing, Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73598196), 0.000003697, CType(Nothing, Unit)))
        ' 0.22 = 10 × 0.022; this and the next name key appear in VolumeDry as 219.999989292,
        ' about 1000 times larger, as its 1.0 base predicts.
        Items.Add(New ConversionItem(StringTable.LookupString(73598207), 0.22, CType(StringTable.LookupString(73597972), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73597983), 0.22, CType(StringTable.LookupString(73598006), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73598011), 0.022, CType(StringTable.LookupString(73598033), Unit)))
        ' 0.022 / 6 = 0.003666…, then / 3 = 0.001222… and / 4 = 0.000305555…; the long literals
        ' are rounded to Double.
        Items.Add(New ConversionItem(StringTable.LookupString(73598053), 0.0036666666666666666, CType(StringTable.LookupString(73598066), Unit)))
        ' Name keys 73598341 and 73598373 recur in VolumeDry as 1.222222163 and 0.305555541, again
        ' about 1000 times these values.
        Items.Add(New ConversionItem(StringTable.LookupString(73598341), 0.0012222222222222222, CType(StringTable.LookupString(73598354), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73598373), 0.00030555555555555555, CType(StringTable.LookupString(73598386), Unit)))
        ' Same factor, 0.000236588, as an earlier entry under different name and unit keys.
        Items.Add(New ConversionItem(StringTable.LookupString(73598405), 0.000236588, CType(StringTable.LookupString(73598418), Unit)))
        ' 1.083E+21, the largest factor here; no unit is given.
        Items.Add(New ConversionItem(StringTable.LookupString(73598438), 1.083E+21, CType(Nothing, Unit)))

        ' Hands all fifty-nine entries over in the order above.
        AddConversionFamily(Items)
        ' Registers the name of the 0.001 entry keyed 73599198, which VolumeDry registers too.
        ConversionRegistry.AddSameWordDifferentCapitalizationFamily(List, {StringTable.LookupString(73599198)})
    End Sub

#End Region

    Public Function Convert(ByVal args As IConversionHost, ByVal PriorInput As Object, ByVal current As Object, ByVal other As Object, ByVal UserArgs() As Object, ByRef Modified As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(args, PriorInput, current, other, UserArgs, Modified)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73598451)
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim ToReturn As New ConversionPair
        Dim Description As String = StringTable.LookupString(73598219)
        ToReturn.SetSourceName(Name)
        ToReturn.SetTargetName(Description)
        ToReturn.SetOptions(GetConvertFromList.ToList)
        ' Default is the first entry whose trimmed unit text matches key 73597461.
        ToReturn.SetItem(List.Find(Function(a) a.GetUnit.GetDefault.Trim = StringTable.LookupString(73597461)))
        Return ToReturn
    End Function


    ''' <summary>
    ''' Options cover every entry, including those without a unit.
    ''' </summary>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(List)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        Return GetConvertFromList()
    End Function

    Public Sub Initialize(ByRef args As IConversionHost) Implements IConversion.Initialize

    End Sub

#Region "Additional Support"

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

    Public Sub BeforeSave(ByRef args As ConversionRequest, e As IConversionHost) Implements IConversion.BeforeSave

    End Sub


    Public Sub AfterOpen(ByVal args As ConversionRequest, e As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef args As IConversionHost) Implements IConversion.DeInitialize

    End Sub

#End Region

End Class

''' <summary>
''' Six entries; the last three are exactly 10 times the first three.
''' </summary>
<Serializable()> _
Public NotInheritable Class VolumeChargeDensity
    Inherits NumericalConversion
    Implements IConversion

#Region "Conversions"

    Public Sub New()
        MyBase.New()
        Dim Items As New List(Of ConversionItem)
        ' Factor 1.0.
        Items.Add(New ConversionItem(StringTable.LookupString(73597470), 1.0, CType(StringTable.LookupString(73597488), Unit)))
        ' 1000000.0 times the first entry.
        Items.Add(New ConversionItem(StringTable.LookupString(73597508), 1000000.0, CType(StringTable.LookupString(73597531), Unit)))
        ' 61023.744094732 times the first entry.
        Items.Add(New ConversionItem(StringTable.LookupString(73597544), 61023.744094732, CType(StringTable.LookupString(73597825), Unit)))
        ' 10 × 1.0.
        Items.Add(New ConversionItem(StringTable.LookupString(73597846), 10.0, CType(StringTable.LookupString(73597866), Unit)))
        ' 10 × 1000000.0 = 10000000.0.
        Items.Add(New ConversionItem(StringTable.LookupString(73597880), 10000000.0, CType(StringTable.LookupString(73597913), Unit)))
        ' 10 × 61023.744094732 = 610237.44094732.
        Items.Add(New ConversionItem(StringTable.LookupString(73597928), 610237.44094732, CType(StringTable.LookupString(73597699), Unit)))

        ' No capitalization registration follows for this table.
        AddConversionFamily(Items)
    End Sub

#End Region

    Public Function Convert(ByVal args As IConversionHost, ByVal PriorInput As Object, ByVal current As Object, ByVal other As Object, ByVal UserArgs() As Object, ByRef Modified As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(args, PriorInput, current, other, UserArgs, Modified)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73597714)
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim ToReturn As New ConversionPair
        Dim Description As String = StringTable.LookupString(73597750)
        ToReturn.SetSourceName(Name)
        ToReturn.SetTargetName(Description)
        ToReturn.SetOptions(GetConvertFromList.ToList)
        ' Default item keyed by unit text 73597058; Nothing if nothing matches.
        ToReturn.SetItem(List.Find(Function(a) a.GetUnit.GetDefault.Trim = StringTable.LookupString(73597058)))
        Return ToReturn
    End Function


    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(List)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        Return GetConvertFromList()
    End Function

    Public Sub Initialize(ByRef args As IConversionHost) Implements IConversion.Initialize

    End Sub

#Region "Additional Support"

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

    Public Sub BeforeSave(ByRef args As ConversionRequest, e As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal args As ConversionRequest, e As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef args As IConversionHost) Implements IConversion.DeInitialize

    End Sub

#End Region

End Class


''' <summary>
''' Rescales the entry that VolumeCapacity holds at 0.001 to 1.0, and carries no default item.
''' </summary>
<Serializable()> _
Public NotInheritable Class VolumeDry
    Inherits NumericalConversion
    Implements IConversion

#Region "Conversions"

    Public Sub New()
        MyBase.New()
        Dim Items As New List(Of ConversionItem)
        ' Same name and unit keys as the 0.001 entry in VolumeCapacity; e.g. key 73598341 is
        ' 0.00122222 there and 1.222222163 here, about 1000 times.
        Items.Add(New ConversionItem(StringTable.LookupString(73599198), 1.0, CType(StringTable.LookupString(73645996), Unit)))
        ' 115.627123604 times the base entry.
        Items.Add(New ConversionItem(StringTable.LookupString(73597077), 115.627123604, CType(StringTable.LookupString(73597091), Unit)))
        ' 0.550610471 × 2 ≈ 1.101220943, the next factor, and that × 8 ≈ 8.809767542.
        Items.Add(New ConversionItem(StringTable.LookupString(73597106), 0.550610471, CType(StringTable.LookupString(73597134), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73597148), 1.101220943, CType(StringTable.LookupString(73597161), Unit)))
        ' 8.809767542 × 4 ≈ 35.23907017 and 9.09218 × 4 = 36.36872; each pair shares one unit key.
        Items.Add(New ConversionItem(StringTable.LookupString(73597183), 8.809767542, CType(StringTable.LookupString(73596943), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73596945), 9.09218, CType(StringTable.LookupString(73596943), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73596961), 35.23907017, CType(StringTable.LookupString(73596979), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73596997), 36.36872, CType(StringTable.LookupString(73596979), Unit)))
        ' This and the next entry share 219.999989292 under different name and unit keys.
        Items.Add(New ConversionItem(StringTable.LookupString(73598207), 219.999989292, CType(StringTable.LookupString(73597972), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73597983), 219.999989292, CType(StringTable.LookupString(73598006), Unit)))
        ' 219.999989292 / 10 ≈ 21.999998929, / 30 ≈ 7.333332976, / 100 ≈ 2.199999893.
        Items.Add(New ConversionItem(StringTable.LookupString(73597015), 21.999998929, CType(StringTable.LookupString(73597038), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73597043), 7.333332976, CType(StringTable.LookupString(73597321), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73597341), 2.199999893, CType(StringTable.LookupString(73597355), Unit)))
        ' 7.333332976 / 6 ≈ 1.222222163 and / 24 ≈ 0.305555541, the next factor.
        Items.Add(New ConversionItem(StringTable.LookupString(73598341), 1.222222163, CType(StringTable.LookupString(73598354), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73598373), 0.305555541, CType(StringTable.LookupString(73598386), Unit)))

        AddConversionFamily(Items)
        ' Same registration key as in VolumeCapacity, here tied to this table's 1.0 entry.
        ConversionRegistry.AddSameWordDifferentCapitalizationFamily(List, {StringTable.LookupString(73599198)})
    End Sub

#End Region

    Public Function Convert(ByVal args As IConversionHost, ByVal PriorInput As Object, ByVal current As Object, ByVal other As Object, ByVal UserArgs() As Object, ByRef Modified As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(args, PriorInput, current, other, UserArgs, Modified)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73597375)
        End Get
    End Property

    ''' <summary>
    ''' No SetItem call, so the pair keeps whatever item ConversionPair starts with.
    ''' </summary>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim ToReturn As New ConversionPair
        Dim Description As String = StringTable.LookupString(73597386)
        ToReturn.SetSourceName(Name)
        ToReturn.SetTargetName(Description)
        ToReturn.SetOptions(GetConvertFromList.ToList)
        ' Returns after setting only names and options.
        Return ToReturn
    End Function

    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(List)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        Return GetConvertFromList()
    End Function

    Public Sub Initialize(ByRef args As IConversionHost) Implements IConversion.Initialize

    End Sub

#Region "Additional Support"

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

    Public Sub BeforeSave(ByRef args As ConversionRequest, e As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal args As ConversionRequest, e As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef args As IConversionHost) Implements IConversion.DeInitialize

    End Sub

#End Region

End Class

''' <summary>
''' Built around one unit step: most factors are whole multiples of 0.002359737216.
''' </summary>
<Serializable()> _
Public NotInheritable Class VolumeLumber
    Inherits NumericalConversion
    Implements IConversion

#Region "Conversions"

    Public Sub New()
        MyBase.New()
        Dim Items As New List(Of ConversionItem)
        ' Factor 1.0, with the same keys as VolumeCapacity's first entry.
        Items.Add(New ConversionItem(StringTable.LookupString(73599804), 1.0, CType(StringTable.LookupString(73599822), Unit)))
        ' 12 × 0.002359737216 = 0.028316846592, rounded here to 0.0283168466.
        Items.Add(New ConversionItem(StringTable.LookupString(73598878), 0.0283168466, CType(StringTable.LookupString(73598895), Unit)))
        ' 0.002359737216 / 144 = 0.000016387064, the one fractional step in this table.
        Items.Add(New ConversionItem(StringTable.LookupString(73598898), 0.000016387064, CType(StringTable.LookupString(73598915), Unit)))
        ' The step itself, 0.002359737216; the next entry is 1000 times it.
        Items.Add(New ConversionItem(StringTable.LookupString(73629306), 0.002359737216, CType(StringTable.LookupString(73629579), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73629598), 2.359737216, CType(StringTable.LookupString(73629616), Unit)))
        ' Lookup 73570214 has the same factor in VolumeCapacity.
        Items.Add(New ConversionItem(StringTable.LookupString(73570214), 3.624556363, CType(Nothing, Unit)))
        ' 960 × the step ≈ 2.265347727, five times the next entry's 192 × step ≈ 0.453069545.
        Items.Add(New ConversionItem(StringTable.LookupString(73629636), 2.265347727, CType(StringTable.LookupString(73629648), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73629668), 0.453069545, CType(Nothing, Unit)))
        ' 1200 × step ≈ 2.831684659, the factor VolumeCapacity gives three entries.
        Items.Add(New ConversionItem(StringTable.LookupString(73629684), 2.831684659, CType(Nothing, Unit)))
        ' 17 × step ≈ 0.040115533; the next two are 40 × and 63 × step.
        Items.Add(New ConversionItem(StringTable.LookupString(73629688), 0.040115533, CType(Nothing, Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73629453), 0.094389489, CType(Nothing, Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73629469), 0.148663445, CType(Nothing, Unit)))
        ' 125 × step = 0.294967152; the following entries are 250, 375, 500 and 750 times the
        ' step.
        Items.Add(New ConversionItem(StringTable.LookupString(73629486), 0.294967152, CType(StringTable.LookupString(73629523), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73629555), 0.589934304, CType(StringTable.LookupString(73628832), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73628864), 0.884901456, CType(StringTable.LookupString(73628917), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73628693), 1.179868608, CType(StringTable.LookupString(73628730), Unit)))
        Items.Add(New ConversionItem(StringTable.LookupString(73628762), 1.769802912, CType(StringTable.LookupString(73629071), Unit)))

        ' No capitalization registration is done for this table.
        AddConversionFamily(Items)
    End Sub

#End Region

    ''' <summary>
    ''' Pass-through to the base Convert like the others.
    ''' </summary>
    Public Function Convert(ByVal args As IConversionHost, ByVal PriorInput As Object, ByVal current As Object, ByVal other As Object, ByVal UserArgs() As Object, ByRef Modified As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(args, PriorInput, current, other, UserArgs, Modified)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73629103)
        End Get
    End Property

    ''' <summary>
    ''' Like VolumeDry, sets no default item.
    ''' </summary>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim ToReturn As New ConversionPair
        Dim Description As String = StringTable.LookupString(73629125)
        ToReturn.SetSourceName(Name)
        ToReturn.SetTargetName(Description)
        ToReturn.SetOptions(GetConvertFromList.ToList)
        Return ToReturn
    End Function

    ''' <summary>
    ''' Names cover all seventeen entries in table order.
    ''' </summary>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(List)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        Return GetConvertFromList()
    End Function

    Public Sub Initialize(ByRef args As IConversionHost) Implements IConversion.Initialize

    End Sub

#Region "Additional Support"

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

    Public Sub BeforeSave(ByRef args As ConversionRequest, e As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal args As ConversionRequest, e As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Nothing again; callers must handle it.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef args As IConversionHost) Implements IConversion.DeInitialize

    End Sub

#End Region

End Class

#End Region

End Namespace
