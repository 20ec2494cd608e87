' Defines the Power category as a table of units. The constructor builds a list of ConversionItem
' entries, each holding a display name, a numeric ratio and a unit text or Nothing. It hands the
' list to the inherited SetConversionRatios, then passes the stored list and two preferred names
' to ConversionRegistry.Search_And_Sort_By_Name. Every later call reads that stored list: Convert
' forwards unchanged to NumericalConversion.Convert, both unit lists come from display names built
' from it, and GetConversionInfo picks one item from it by unit text. The remaining IConversion
' members return fixed values or are empty hooks.
Imports Universal_Converter_3.Conversions

Namespace Conversions
    ''' <summary>
    ''' Sealed and marked Serializable, and it declares no fields of its own; its data is the ratio
    ''' list kept through the inherited SetConversionRatios and GetConversionRatios.
    ''' </summary>
    <Serializable()> Public NotInheritable Class Power
        Inherits NumericalConversion
        Implements IConversion

#Region " Constructors "

        ''' <summary>
        ''' Items are stored in the order of these Add calls. That order matters to any first-match
        ''' lookup, such as the Find in GetConversionInfo.
        ''' </summary>
        Public Sub New()
            Dim conversion_Ratios As New List(Of ConversionItem)
            ' The ratios read as watts per unit: Watt (Absolute) is 1 and Kilowatt is 1000. So 2
            ' HP (Mechanical) is 2 × 745.69987158227 = 1491.39974316454 W, which is
            ' 1.49139974316454 of the Kilowatt entry.
            conversion_Ratios.Add(New ConversionItem("HP (Mechanical)", 745.69987158227, "Horsepower"))
            conversion_Ratios.Add(New ConversionItem("Horsepower (Boiler)", 9809.5, "Horsepower"))
            conversion_Ratios.Add(New ConversionItem("Horsepower (Electric)", 746, "Horsepower"))
            ' 735.49875 = 75 × 9.80665, the standard-gravity factor. The same ratio recurs for
            ' Pferdestarke, CV (Cheval-Vapeur) and Metric horsepower further down.
            conversion_Ratios.Add(New ConversionItem("Horsepower (metric)", 735.49875, "Horsepower"))
            ' 1055.05585262 / 3600 = 0.29307107 and 1055.05585262 / 60 = 17.5842642. The "Mean" line
            ' below is 1055.87 / 3600 = 0.2932972.
            conversion_Ratios.Add(New ConversionItem("British thermal unit (International Table) per hour", 0.29307107017222, "British thermal unit IT per hour"))
            conversion_Ratios.Add(New ConversionItem("British thermal unit (International Table) per minute", 17.584264210333, "British thermal unit IT per hour"))
            conversion_Ratios.Add(New ConversionItem("British thermal unit (Mean) per hour", 0.2932972, "British thermal unit IT per hour"))
            ' 4186.8 / 60 = 69.78 and 4186.8 / 3600 = 1.163, so these three kilocalorie entries
            ' differ only in their time base.
            conversion_Ratios.Add(New ConversionItem("Kilocalorie (International Table) per second", 4186.8, "Kilocalorie IT per second"))
            conversion_Ratios.Add(New ConversionItem("Kilocalorie (International Table) per minute", 69.78, "Kilocalorie IT per second"))
            conversion_Ratios.Add(New ConversionItem("Kilocalorie (International Table) per hour", 1.163, "Kilocalorie IT per second"))
            ' Watt (International) comes before Watt (Absolute), and both carry the unit text
            ' Watt. The first of them in list order is the one GetConversionInfo picks.
            conversion_Ratios.Add(New ConversionItem("Watt (International)", 1.000165, "Watt"))
            conversion_Ratios.Add(New ConversionItem("Watt (Absolute)", 1, "Watt"))
            ' 1055.05585262 / 3600 = 0.29307107 and 1055.87 / 3600 = 0.2932972. The foot pound-force
            ' pair below is 1.3558179483314 divided by 3600 and by 60.
            conversion_Ratios.Add(New ConversionItem("British thermal unit (International Table)/hr", 0.29307107017222, "British thermal unit IT per second"))
            conversion_Ratios.Add(New ConversionItem("British thermal unit (Mean) per hour", 0.2932972, "British thermal unit IT per second"))
            conversion_Ratios.Add(New ConversionItem("Kilocalorie (International Table)/s", 4186.8, "Watt"))
            conversion_Ratios.Add(New ConversionItem("Kilocalorie (Mean) per second", 4190.02, "Watt"))
            ' 4186.8 / 3600 = 1.163 and 4190.02 / 3600 = 1.1638944.
            conversion_Ratios.Add(New ConversionItem("Kilocalorie (International Table)/hr", 1.163, "Kilocalorie IT per hour"))
            conversion_Ratios.Add(New ConversionItem("Kilocalorie (Mean) per hour", 1.163894, "Kilocalorie IT per hour"))
            conversion_Ratios.Add(New ConversionItem("Foot pound-force per hour", 0.00037661611, "Foot pound force per second"))
            conversion_Ratios.Add(New ConversionItem("Foot pound-force per minute", 0.022596966, "Foot pound force per second"))
            conversion_Ratios.Add(New ConversionItem("Kilocalorie (International Table) per hour", 1.163, "Foot pound force per minute"))
            conversion_Ratios.Add(New ConversionItem("Kilocalorie (Mean) per hour", 1.163894, "Foot pound force per minute"))
            ' 12000 × 0.29307107017222 = 3516.8528420667 and 4.1868E+10 / 60 = 697800000, the
            ' latter scaled from the 4.1868E+10 entry.
            conversion_Ratios.Add(New ConversionItem("Ton of refrigeration", 3516.8528420667, "Tonne of refrigeration"))
            conversion_Ratios.Add(New ConversionItem("Ton of oil equivalent per minute", 697800000, "Tonne of oil equivalent per hour"))
            conversion_Ratios.Add(New ConversionItem("Ton of oil equivalent per second", 4.1868E+10, "Tonne of oil equivalent per day"))
            ' 4.1868 / 60 = 0.06978.
            conversion_Ratios.Add(New ConversionItem("Erg per second", 1.0E-07, "Erg per day"))
            conversion_Ratios.Add(New ConversionItem("Calorie (International Table) per minute", 0.06978, "Calorie IT per hour"))
            conversion_Ratios.Add(New ConversionItem("British thermal unit (International Table) per minute", 1.3558179483314, "British thermal unit IT per hour"))
            ' 1.0E-07 / 60 = 1.6666666666666667E-09, the per-minute form of the Erg per second
            ' ratio above.
            conversion_Ratios.Add(New ConversionItem("Erg per minute", 1.6666666666666667E-09, "Erg per year"))
            conversion_Ratios.Add(New ConversionItem("Calorie (International Table) per minute", 0.06978, "Calorie IT per day"))
            conversion_Ratios.Add(New ConversionItem("British thermal unit (International Table) per minute", 17.584264210333, "British thermal unit IT per day"))
            conversion_Ratios.Add(New ConversionItem("Pferdestarke", 735.49875, "Foot pound force per minute"))
            conversion_Ratios.Add(New ConversionItem("CV (Cheval-Vapeur)", 735.49875, "Foot pound force per minute"))
            conversion_Ratios.Add(New ConversionItem("CV (Cheval-Vapeur)", 76.0402249068, "Foot pound force per minute"))
            conversion_Ratios.Add(New ConversionItem("CV (Cheval-Vapeur)", 735.49875, "Foot pound force per minute"))
            conversion_Ratios.Add(New ConversionItem("Ton of oil equivalent per second", 4.1868E+10, Nothing))
            conversion_Ratios.Add(New ConversionItem("Metric horsepower-hour", 2.7777777777777777E-11, "Joule per second"))
            conversion_Ratios.Add(New ConversionItem("Horsepower-hour", 1.6666666666666667E-09, "Foot pound force per second"))
            conversion_Ratios.Add(New ConversionItem("HP (Mechanical)", 745.69987158227, "Foot pound force per second"))
            ' 735.49875 / 9.80665 = 75, so with this unit the entry reads as 75 kilogram-force
            ' meters per second.
            conversion_Ratios.Add(New ConversionItem("HP (metric)", 735.49875, "Kilogram force meter per second"))
            conversion_Ratios.Add(New ConversionItem("Horsepower-hour", 0.0002777777777777778, "Ton of refrigeration"))
            conversion_Ratios.Add(New ConversionItem("Metric horsepower-hour", 0.016666666666666666, "Electron volt per second"))
            conversion_Ratios.Add(New ConversionItem("Horsepower-hour", 0.2777777777777778, "Kilowatt hour per second"))
            conversion_Ratios.Add(New ConversionItem("Metric horsepower-hour", 16.666666666666668, "Kilogram force meter per second"))
            ' 980.665 = 100 × 9.80665. The Nothing unit goes to ConversionItem as it is, as in the
            ' other entries with no unit text.
            conversion_Ratios.Add(New ConversionItem("MkS-Pferdestärke", 980.665, Nothing))
            ' The prefixed watt entries scale by powers of ten: 10^3 for Kilowatt, 10^9 for Giga
            ' watt and Gigawatt, and 10^12 for Terawatt.
            conversion_Ratios.Add(New ConversionItem("Giga watt", 1.0E+9, "Giga watt"))
            conversion_Ratios.Add(New ConversionItem("Kilowatt", 1000, "Watt"))
            conversion_Ratios.Add(New ConversionItem("Terawatt", 1.0E+12, "Giga watt"))
            conversion_Ratios.Add(New ConversionItem("Gigawatt", 1.0E+9, "Giga watt"))
            conversion_Ratios.Add(New ConversionItem("Metric horsepower", 735.49875, "Kilowatt hour common year"))
            ' 293071.07017222 is 10^6 times the British thermal unit (International Table) per hour
            ' ratio. The 11630000 below is 4.1868E+10 / 3600.
            conversion_Ratios.Add(New ConversionItem("Ton of oil equivalent per second", 293071.07017222, Nothing))
            conversion_Ratios.Add(New ConversionItem("Ton of oil equivalent per hour", 11630000, "Watt"))
            ' Must run before the two lines below, because they read the list back through
            ' GetConversionRatios.
            Me.SetConversionRatios(conversion_Ratios)
            'Set Default Forced Ratio
            Dim ratios_forced As List(Of ConversionItem) = Me.GetConversionRatios()
            ' Called last, with the stored list and two names in this order. Both texts occur
            ' exactly as item names above; HP (metric) occurs only once, with the unit Kilogram
            ' force meter per second.
            ConversionRegistry.Search_And_Sort_By_Name(ratios_forced, "HP (Mechanical)", "HP (metric)")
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
            ' Delegates the whole conversion to NumericalConversion.Convert. handled is ByRef, so
            ' whatever the base sets reaches the caller unchanged.
            Return MyBase.Convert(baseObj, value, convertFrom, convertTo, otherArg, handled)
        End Function

        ''' <summary>
        ''' The same text is used as the source name in GetConversionInfo.
        ''' </summary>
        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "Power"
            End Get
        End Property

        ''' <summary>
        ''' Fills a ConversionPair with the category name, a fixed second name, the current unit
        ''' display names and one default item taken from the ratio list.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            'Return a plugininfo
            Dim info As New ConversionPair
            ' A fixed literal stored as the pair's target name; it is not taken from the ratio
            ' list.
            Dim author_str As String = "Jane Doe"
            info.SetSourceName(Me.Name)
            info.SetTargetName(author_str)
            ' ToList copies the array returned by GetConvertFromList into a new List, so the
            ' options match the display names at the moment of this call.
            info.SetOptions(Me.GetConvertFromList.ToList)
            ' List.Find tests items in their current order and stops at the first whose trimmed
            ' unit name equals Watt; it returns Nothing if none matches. Several entries carry the
            ' unit Watt, so their order decides which one becomes the item.
            info.SetItem(Me.GetConversionRatios.Find(Function(x) (x.GetUnit.GetName.Trim = "Watt")))
            Return info
        End Function

        ''' <summary>
        ''' Retrieves a list of units that the conversion item can convert from (accept as input)
        ''' </summary>
        ''' <returns>An array of strings that represent the units</returns>
        ''' <remarks></remarks>
        Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            ' The names are built from the stored ratios on every call; this class does not cache
            ' them.
            Return ConversionItem.BuildDisplayNames(Me.GetConversionRatios)
        End Function

        ''' <summary>
        ''' Retrieves a list of units that the conversion item can convert to  (accept as input)
        ''' </summary>
        ''' <returns>An array of strings that represent the units</returns>
        ''' <remarks></remarks>
        Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' Uses the same source as the from-list, so any unit can be chosen both as input and
            ' as output.
            Return Me.GetConvertFromList()
        End Function

        ''' <summary>
        ''' Empty: the table is complete once New returns, so there is nothing to load here.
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
        ''' True, together with the two False override flags below and the empty BeforeSave and
        ''' AfterOpen hooks. This class adds no steps of its own to saving or opening.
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
        ''' False, because conversions use only the constant table built in New.
        ''' </summary>
        Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Nothing, so no named extra arguments are declared for otherArg.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        ''' <summary>
        ''' The empty counterpart of Initialize; nothing was acquired there, so nothing is released
        ''' here.
        ''' </summary>
        Public Sub DeInitialize(ByRef baseObj As IConversionHost) Implements IConversion.DeInitialize
            'Do de-init stuff
        End Sub

#End Region


    End Class

End Namespace
