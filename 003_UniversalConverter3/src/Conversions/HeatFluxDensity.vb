Namespace Conversions
''' <summary>
''' Heat flux module. Watt per Square Meter carries factor 1 and is the preselected item.
''' </summary>
<Serializable>
Public NotInheritable Class HeatFluxDensity
    Inherits NumericalConversion
    Implements IConversion

    ''' <summary>
    ''' Display names repeat with different abbreviations and factors, so lookups in this file go by
    ''' abbreviation. 1634246.1784508 is 144 times 11348.93179479. The Btu/Square Foot and Btu/Square
    ''' Inch rows then step down by 60 twice, for example 11356.526682221 → 189.275446548 →
    ''' 3.154590745.
    ''' </summary>
    Public Sub New()
        ' Each factor is relative to W/m2, and the factors are built from one another. For
        ' example, Hp/in2 is 735.49875 × 1550.003101207 ≈ 1140025.34, and Hp/ft2 is 735.49875 ×
        ' 10.7639 ≈ 7916.84. Btu/sec-ft2 is 3.1545907 × 3600 ≈ 11356.53, and Btu/sec-in2 is
        ' 11356.53 × 144 ≈ 1635339.8. Several abbreviations appear on more than one row with
        ' different factors, so a Find by abbreviation returns only the first of them. The items
        ' must be set before DefineBase runs, because DefineBase reads them back through
        ' GetConversionItems.
        SetConversionItems(
            New List(Of ConversionItem) From {
                    New ConversionItem(
                        "Watt per Square Meter",
                        1,
                        "W/m2"),
                    New ConversionItem(
                        "Watts per Square Centimeter",
                        10000,
                        "W/cm2"),
                    New ConversionItem(
                        "Watts per Square Inch",
                        1550.003101207,
                        "W/in2"),
                    New ConversionItem(
                        "Horsepower (Metric) per Square Foot",
                        7916.842656601979,
                        "Hp/ft2"),
                    New ConversionItem(
                        "Horsepower (Metric) per Square Meter",
                        735.49875,
                        "Hp/m2"),
                    New ConversionItem(
                        "Horsepower (Metric) per Square Inch",
                        1140025.3425506852,
                        "Hp/in2"),
                    New ConversionItem(
                        "BTU/hr-Square Foot",
                        3.1545907450630484,
                        "Btu/hr-ft2"),
                    New ConversionItem(
                        "BTU/hr-Square Foot",
                        3.1545907450630484,
                        "Btu/min-ft2"),
                    New ConversionItem(
                        "BTU/hr-Square Meter",
                        0.2930710701722222,
                        "Btu/min-m2"),
                    New ConversionItem(
                        "BTU/hr-Square Centimeter",
                        2930.710701722222,
                        "Btu/hr-ft2"),
                    New ConversionItem(
                        "BTU/hr-Square Centimeter",
                        2930.710701722222,
                        "Btu/min-ft2"),
                    New ConversionItem(
                        "BTU/hr-Square Inch",
                        454.26106728907905,
                        "Btu/min-m2"),
                    New ConversionItem(
                        "BTU/sec-Square Inch",
                        1635339.8422406844,
                        "Btu/sec-in2"),
                    New ConversionItem(
                        "BTU/sec-Square Foot",
                        11356.526682226975,
                        "Btu/sec-ft2"),
                    New ConversionItem(
                        "Ki/sq.ft (IT)",
                        0.243231716,
                        "Kcal/ft2-min"),
                    New ConversionItem(
                        "Kilocalories/Square Foot",
                        8026.64661743,
                        "Kcal/ft2-min"),
                    New ConversionItem(
                        "Kilocalories/Square Meter",
                        7916.84265643,
                        "Kcal/ft2-min"),
                    New ConversionItem(
                        "Btu/Square Foot",
                        11356.526682221,
                        "Btu/ft2-min"),
                    New ConversionItem(
                        "Btu/Square Foot",
                        189.275446548,
                        "Btu/ft2-min"),
                    New ConversionItem(
                        "Btu/Square Foot",
                        3.154590745,
                        "Btu/ft2-min"),
                    New ConversionItem(
                        "Btu/Square Inch",
                        1634246.1784508,
                        "Btu/in2-min"),
                    New ConversionItem(
                        "Btu/Square Inch",
                        11348.93179479,
                        "Btu/ft2-min"),
                    New ConversionItem(
                        "Btu/Square Inch",
                        189.148863247,
                        "Btu/ft2-min"),
                    New ConversionItem(
                        "Btu/Square Inch",
                        3.152481054,
                        "Btu/ft2-min"),
                    New ConversionItem(
                        "Btu/Square Meter",
                        5.678263399,
                        "Btu/m2-min")
            })
        ' This overload takes two name arrays. Watt per Square Meter is the factor-1 entry of this
        ' list.
        ConversionRegistry.DefineBase(
            GetConversionItems(),
            New String() {"Joule per Meter Cubed"},
            New String() {"Watt per Square Meter"}
            )
    End Sub

    ''' <summary>
    ''' Delegates the whole conversion to NumericalConversion.Convert. The success flag is passed
    ''' through ByRef, so the caller sees the value the base class sets.
    ''' </summary>
    Public Function Convert(requestor As IConversionHost, fromScalar As Object, fromUnit As Object, toUnit As Object, ByVal otherArgs() As Object, ByRef success As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(requestor, fromScalar, fromUnit, toUnit, otherArgs, success)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            ' The XML fragment in GetConversionInfo spells this same text literally instead of
            ' reading the property, so a rename must change both places.
            Return "Heat Flux Density"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim info As New ConversionPair
        ' Category, Populate and Metric exist only in this string and are not read back anywhere
        ' in this class.
        Dim xmlContents As String = "<Conversion Category=""Automotive"" Name=""Heat Flux Density"" Populate=""SingleVariable"" Metric=""True""/>"

        info.SetSourceName(Name)
        ' The target name carries the XML fragment itself, and the source name carries the plain
        ' Name.
        info.SetTargetName(xmlContents)

        ' The option order matches the constructor list, including rows whose display names
        ' repeat.
        info.SetOptions(GetConvertFromList().ToList)

        ' Only one entry has W/m2, so list order does not affect this lookup. With no match,
        ' SetItem receives Nothing.
        info.SetItem(GetConversionItems().Find(Function(i) i.GetUnit().Abbreviation.Trim() = "W/m2"))

        ' The returned pair holds the source name, the XML target, the option list and the W/m2
        ' item, or Nothing if no item matched.
        Return info
    End Function

    Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        ' Names are rebuilt from the item list on each call, so changes made through
        ' SetConversionItems show up at once.
        Return ConversionItem.BuildDisplayNames(GetConversionItems())
    End Function

    Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' The to-list equals the from-list, so both sides offer the same choices.
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Nothing to set up; all state comes from the constructor.
    ''' </summary>
    Public Sub Initialize(ByRef RequestInitiator As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            ' An empty string means this module supplies no extra information.
            Return ""
        End Get
    End Property

    Public ReadOnly Property SupportsSave As Boolean Implements IConversion.SupportsSave
        Get
            ' Saving is allowed, and BeforeSave leaves the request as it is.
            Return True
        End Get
    End Property

    Public ReadOnly Property OverrideDefaultOpen As Boolean Implements IConversion.OverrideDefaultOpen
        Get
            ' False leaves opening to the host's default path, and AfterOpen does nothing
            ' afterwards.
            Return False
        End Get
    End Property

    Public ReadOnly Property OverrideDefaultSave As Boolean Implements IConversion.OverrideDefaultSave
        Get
            ' False leaves saving to the host's default path.
            Return False
        End Get
    End Property

    Public Sub BeforeSave(ByRef request As ConversionRequest, ByVal RequestInitiator As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal request As ConversionRequest, ByVal RequestInitiator As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        ' Returns Nothing, not an empty array, so callers must allow for a null result.
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef RequestInitiator As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
