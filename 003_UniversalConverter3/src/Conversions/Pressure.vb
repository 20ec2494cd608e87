' Defines the Pressure category as a constant table of units built once per instance. The
' constructor adds ConversionItem entries, each with a name, a ratio and a unit text. Some names
' and units are literals and others come from StringTable.LookupString, and each lookup runs once
' while the item is built. The list is stored through the inherited SetConversionRatios and then
' passed with the name Atmosphere to ConversionRegistry.Search_And_Sort_By_Name. Conversion is
' delegated to NumericalConversion.Convert, and the from-list, the to-list and GetConversionInfo
' all read the same stored list. The other IConversion members return fixed values or do nothing.
Imports Universal_Converter_3.Conversions

Namespace Conversions
    ''' <summary>
    ''' Sealed and Serializable, with no fields of its own. Its only data is the ratio list handed
    ''' to the base class in New.
    ''' </summary>
    <Serializable()> Public NotInheritable Class Pressure
        Inherits NumericalConversion
        Implements IConversion

#Region " Constructors "

        ''' <summary>
        ''' The order of the Add calls is the stored order, which first-match searches over the list
        ''' depend on.
        ''' </summary>
        Public Sub New()
            Dim conversion_Ratios As New List(Of ConversionItem)
            ' The name Atmosphere with ratio 1 is the same text passed to Search_And_Sort_By_Name
            ' at the end of New.
            conversion_Ratios.Add(New ConversionItem("Atmosphere", 1, "Pascal"))
            conversion_Ratios.Add(New ConversionItem("Atmosphere(standard)(atm)", 101325, "Torr")) '101325 Pa == 760 torr, exactly; 1 torr = 1/760 standard atmosphere, 1 standard atmosphere = 1 atm 
            ' 98066.500000003 is 10^4 × 9.80665 plus a small remainder: one kilogram-force in
            ' newtons spread over one square centimeter.
            conversion_Ratios.Add(New ConversionItem("Atmosphere (metric)", 98066.500000003, "Pascal"))
            conversion_Ratios.Add(New ConversionItem("Atmosphere (Technical)", 100000, Nothing))
            conversion_Ratios.Add(New ConversionItem("Bar", 0.1, "Megapascal"))
            conversion_Ratios.Add(New ConversionItem("Barad", 1333.22, "Microbar"))
            conversion_Ratios.Add(New ConversionItem("Centimeter of Mercury", 133.322, StringTable.LookupString(73661247)))
            conversion_Ratios.Add(New ConversionItem("Centimeter of Water", 3386.38, StringTable.LookupString(73661280))) 'SI value, Not calculated
            conversion_Ratios.Add(New ConversionItem("Centimeter of Water", 3376.85, StringTable.LookupString(73661280))) 'non-SI value
            conversion_Ratios.Add(New ConversionItem("Kilopound per square inch", 98.0638, StringTable.LookupString(73660585))) '(exact value is 98.0638 kPa)
            conversion_Ratios.Add(New ConversionItem("Foot of Mercury", 9.80638, StringTable.LookupString(73660637)))
            conversion_Ratios.Add(New ConversionItem(StringTable.LookupString(73660641), 249.082, "Foot of water"))
            conversion_Ratios.Add(New ConversionItem("Foot of Water", 2988.98, StringTable.LookupString(73660449)))
            conversion_Ratios.Add(New ConversionItem("Inch of Mercury", 248.843, "Foot of water"))
            conversion_Ratios.Add(New ConversionItem("Inch of Water", 2986.116, StringTable.LookupString(73660449))) 'SI value, 2.54 cm sh2o
            conversion_Ratios.Add(New ConversionItem("Torr", 0.105557902088026, StringTable.LookupString(73660805)))
            ' Exactly 1000 times the Torr ratio on the line above.
            conversion_Ratios.Add(New ConversionItem("Kilotorr", 105.557902088026, StringTable.LookupString(73660852)))
            conversion_Ratios.Add(New ConversionItem("Megapond per square centimeter", 15.2003379006758, StringTable.LookupString(73660888)))
            conversion_Ratios.Add(New ConversionItem("Kilogram-force per square inch", 15200.34, "Bar"))
            conversion_Ratios.Add(New ConversionItem("Kilogram-force per square centimeter", 0.00980665, StringTable.LookupString(73660732)))
            conversion_Ratios.Add(New ConversionItem("Kilogram-force per square millimeter", 9.80665E-09, StringTable.LookupString(73660771)))
            ' 9.80665 is one kilogram-force in newtons over one square meter.
            conversion_Ratios.Add(New ConversionItem("Kilogram-force per square meter", 9.80665, StringTable.LookupString(73660051)))
            ' 47880.26 is 1000 × 47.8802589803358, rounded. Kip per square inch uses
            ' 1000 × 6894.75729316836 and megapound per square inch uses 10^6 × 6894.75729316836.
            conversion_Ratios.Add(New ConversionItem("Kip per square foot", 47880.26, StringTable.LookupString(73660101)))
            conversion_Ratios.Add(New ConversionItem("Kip per square inch", 6894757.2931783, StringTable.LookupString(73660137)))
            conversion_Ratios.Add(New ConversionItem("Megapound per square inch", 6894757293.16836, Nothing))
            ' Exactly 1000 times the 4.4482216152605 ratio used further down.
            conversion_Ratios.Add(New ConversionItem("Pound-force per square millimeter", 4448.2216152605, StringTable.LookupString(73659936)))
            conversion_Ratios.Add(New ConversionItem(StringTable.LookupString(73659959), 430.922330823022, StringTable.LookupString(73659997)))
            conversion_Ratios.Add(New ConversionItem(StringTable.LookupString(73660003), 0.278013850953781, StringTable.LookupString(73660298)))
            ' 10^4 times the ratio just above. The next entry is 0.278013850953781 × 10^-6,
            ' rounded to 2.780139E-07.
            conversion_Ratios.Add(New ConversionItem(StringTable.LookupString(73660319), 2780.13850953781, StringTable.LookupString(73660349)))
            conversion_Ratios.Add(New ConversionItem(StringTable.LookupString(73660355), 2.780139E-07, StringTable.LookupString(73660384)))
            conversion_Ratios.Add(New ConversionItem(StringTable.LookupString(73660406), 0.332501798474554, StringTable.LookupString(73660188)))
            conversion_Ratios.Add(New ConversionItem(StringTable.LookupString(73660194), 1000, StringTable.LookupString(73660214)))
            conversion_Ratios.Add(New ConversionItem(StringTable.LookupString(73660216), 1.48816394356955, StringTable.LookupString(73660242)))
            conversion_Ratios.Add(New ConversionItem(StringTable.LookupString(73660257), 214.295607874016, StringTable.LookupString(73660283)))
            conversion_Ratios.Add(New ConversionItem(StringTable.LookupString(73659530), 0.138254954376, StringTable.LookupString(73659565)))
            ' 47.8802589803358 = 6894.75729316836 / 144, because a square foot is 144 square
            ' inches. The next entry reuses the same ratio with a Nothing unit, and the
            ' pound-force per square inch pair does the same.
            conversion_Ratios.Add(New ConversionItem("Pound-force per square foot", 47.8802589803358, StringTable.LookupString(73659571)))
            conversion_Ratios.Add(New ConversionItem(StringTable.LookupString(73659585), 47.8802589803358, Nothing))
            conversion_Ratios.Add(New ConversionItem("Pound-force per square inch", 6894.75729316836, StringTable.LookupString(73659625)))
            conversion_Ratios.Add(New ConversionItem(StringTable.LookupString(73659647), 6894.75729316836, Nothing))
            conversion_Ratios.Add(New ConversionItem(StringTable.LookupString(73659393), 4.4482216152605, StringTable.LookupString(73659424)))
            ' A short ton is 2000 pounds: 2000 × 47.8802589803358 = 95760.517960678 and 2000 ×
            ' 6894.75729316836 = 13789514.586338.
            conversion_Ratios.Add(New ConversionItem("Ton-force (short) per square foot", 95760.517960678, StringTable.LookupString(73659473)))
            conversion_Ratios.Add(New ConversionItem("Ton-force (short) per square inch", 13789514.586338, StringTable.LookupString(73659779)))
            ' The long-ton entries use 2240 pounds: 2240 × 47.8802589803358 = 107251.78011595 and
            ' 2240 × 6894.75729316836 = 15444256.336697.
            conversion_Ratios.Add(New ConversionItem(StringTable.LookupString(73659793), 107251.78011595, StringTable.LookupString(73659473)))
            conversion_Ratios.Add(New ConversionItem("Ton-force (long) per square inch", 15444256.336697, StringTable.LookupString(73659779)))
            ' 133.322368421053 = 101325 / 760, the torr taken from the standard atmosphere. The
            ' next entry is the same value divided by 1000.
            conversion_Ratios.Add(New ConversionItem("Millimeter of Mercury", 133.322368421053, StringTable.LookupString(73659874)))
            conversion_Ratios.Add(New ConversionItem(StringTable.LookupString(73659894), 0.133322368421053, StringTable.LookupString(73659654)))
            ' These three entries scale by 1, 10^4 and 10^6.
            conversion_Ratios.Add(New ConversionItem("Pascal square meter per second", 1, StringTable.LookupString(73637360)))
            conversion_Ratios.Add(New ConversionItem("Pascal square centimeter per second", 10000, StringTable.LookupString(73659690)))
            conversion_Ratios.Add(New ConversionItem("Newton square meter per second", 1000000, StringTable.LookupString(73659742)))
            ' The name ends in a space and is added twice, with ratios 1000 and 0.1. Nothing here
            ' trims item names; only unit names are trimmed, in GetConversionInfo.
            conversion_Ratios.Add(New ConversionItem("millimeter of water ", 1000, "millimeter of mercury"))
            conversion_Ratios.Add(New ConversionItem("Decimeter of water", 100, "centimeter of water"))
            conversion_Ratios.Add(New ConversionItem("millimeter of water ", 0.1, StringTable.LookupString(73659064)))
            conversion_Ratios.Add(New ConversionItem("centiLangmur", 0.1, StringTable.LookupString(73637145)))
            ' Must come before the lines below, which read the stored list back through
            ' GetConversionRatios.
            Me.SetConversionRatios(conversion_Ratios)
            'Set Default Forced Ratio
            Dim ratios_forced As List(Of ConversionItem) = Me.GetConversionRatios()
            ' Called with a single name, unlike categories that pass two. Atmosphere occurs
            ' exactly once as an item name above.
            ConversionRegistry.Search_And_Sort_By_Name(ratios_forced, "Atmosphere")
        End Sub

#End Region

#Region "Interfacing"
        ''' <summary>
        ''' Converts a number from one unit to another unit
        ''' </summary>
        ''' <param name="value">Uses this parameter as the first argument in the conversion</param>
        ''' <param name="convertFrom">Converts <paramref name="value"/> from this unit</param>
        ''' <param name="convertTo">Converts <paramref name="value"/> into this unit</param>
        ''' <param name="otherArg">This is usually set to null. This can be used to pass other objects in.</param>
        ''' <returns>A number as the result of the conversion taken from the first input <paramref name="value"/></returns>
        Public Overloads Function Convert(ByVal baseObj As IConversionHost, ByVal value As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal otherArg() As Object, ByRef handled As Boolean) As ConversionResult Implements IConversion.Convert
            ' Forwards all arguments to the base conversion, so the ratio list set in New is what
            ' the base works with. handled is ByRef and passes straight through.
            Return MyBase.Convert(baseObj, value, convertFrom, convertTo, otherArg, handled)
        End Function

        ''' <summary>
        ''' Also used as the pair's source name in GetConversionInfo.
        ''' </summary>
        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "Pressure"
            End Get
        End Property

        ''' <summary>
        ''' Fills a ConversionPair with the category name, a fixed second name, the unit display
        ''' names and one default item.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            'Return a plugininfo
            Dim info As New ConversionPair
            ' A fixed literal used as the target name, independent of the ratio table.
            Dim author_str As String = "Jane Doe"
            info.SetSourceName(Me.Name)
            info.SetTargetName(author_str)
            ' ToList turns the display-name array into a new List when this method is called.
            info.SetOptions(Me.GetConvertFromList.ToList)
            ' Find checks the trimmed unit name, not the item name, and stops at the first exact
            ' match in list order. Units supplied by StringTable.LookupString take part in the
            ' comparison as well. When nothing matches, Find returns Nothing and SetItem receives
            ' Nothing.
            info.SetItem(Me.GetConversionRatios.Find(Function(x) (x.GetUnit.GetName.Trim = "Atmosphere")))
            Return info
        End Function

        ''' <summary>
        ''' Retrieves a list of units that the conversion item can convert from (accept as input)
        ''' </summary>
        ''' <returns>An array of strings that represent the units</returns>
        ''' <remarks></remarks>
        Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            ' Rebuilt from the stored ratios on each call, so looked-up names appear exactly as
            ' they were resolved in New.
            Return ConversionItem.BuildDisplayNames(Me.GetConversionRatios)
        End Function

        ''' <summary>
        ''' Retrieves a list of units that the conversion item can convert to  (accept as input)
        ''' </summary>
        ''' <returns>An array of strings that represent the units</returns>
        ''' <remarks></remarks>
        Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' The to-list reuses the from-list, so both sides offer the same units in the same
            ' order.
            Return Me.GetConvertFromList()
        End Function

        ''' <summary>
        ''' No setup is needed, because the constructor has already built the whole table.
        ''' </summary>
        Public Sub Initialize(ByRef baseObj As IConversionHost) Implements IConversion.Initialize
            'Do initial stuff such as loading plugin files, etc.

        End Sub

        Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty 'nothing
            End Get
        End Property

        ''' <summary>
        ''' True, while the override flags below are False and BeforeSave and AfterOpen do nothing.
        ''' This category adds nothing to a save or open.
        ''' </summary>
        Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
            Get
                Return False
            End Get
        End Property

        Public Sub BeforeSave(ByRef conversionRequest As ConversionRequest, ByVal baseObj As IConversionHost) Implements IConversion.BeforeSave
            'do nothing.
        End Sub

        Public Sub AfterOpen(ByVal conversionRequest As ConversionRequest, ByVal baseObj As IConversionHost) Implements IConversion.AfterOpen
            'do nothing.
        End Sub

        ''' <summary>
        ''' False: all data comes from constants and string lookups made in New.
        ''' </summary>
        Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing, so this category declares no extra arguments for otherArg.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        ''' <summary>
        ''' Nothing was set up in Initialize, so there is nothing to undo here.
        ''' </summary>
        Public Sub DeInitialize(ByRef baseObj As IConversionHost) Implements IConversion.DeInitialize
            'Do de-init stuff
        End Sub

#End Region


    End Class

End Namespace
