' Supplies illuminance units to the host through NumericalConversion. The constructor fills the
' item list and then passes it to ConversionRegistry.DefineBase with the name Lux. Convert
' forwards to the base, and the listing members turn the same items into display names.
' GetConversionInfo also picks a default item by searching for the abbreviation lx, so that search
' depends on Lux staying ahead of the entries built without an abbreviation. The lifecycle hooks
' are empty.
Namespace Conversions
<Serializable>
Public NotInheritable Class Illuminance
    Inherits NumericalConversion
    Implements IConversion

    ''' <summary>
    ''' Lux and Lumens per Square Meter both carry factor 1. Lumens per Square Foot is listed twice,
    ''' under lm/ft2 and lm/sqft, with the same factor. 683 and 6.83E+6 are 683 times 1 and 10^4.
    ''' Footcandles and Kilolux pass Nothing as their abbreviation.
    ''' </summary>
    Public Sub New()
        ' Candela per Square Foot and Candela per Square Inch carry factor 1, the same as Lux.
        ' Footcandles shares the factor 10.763910417 with both Lumens per Square Foot entries.
        ' Kilolux at 1000 and Centilux at 0.01 sit at 10^3 and 10^-2 of Lux's factor.
        SetConversionItems(
            New List(Of ConversionItem) From {
                    New ConversionItem(
                        "Lux",
                        1,
                        "lx"),
                    New ConversionItem(
                        "Lumens per Square Foot",
                        10.763910417,
                        "lm/ft2"),
                    New ConversionItem(
                        "Lumens per Square Foot",
                        10.763910417,
                        "lm/sqft"),
                    New ConversionItem(
                        "Lumens per Square Inch",
                        1550,
                        "lm/in2"),
                    New ConversionItem(
                        "Lumens per Square Meter",
                        1,
                        "lm/m2"),
                    New ConversionItem(
                        "Lumens per Square Centimeter",
                        10000,
                        "lm/cm2"),
                    New ConversionItem(
                        "French Candela per square foot",
                        10000,
                        "fc/ft2"),
                    New ConversionItem(
                        "French Candela per square meter",
                        0.000001,
                        "fc/m2"),
                    New ConversionItem("Candela per Square Foot", 1, "cd/ft2"),
                    New ConversionItem("Candela per Square Inch", 1, "cd/in2"),
                    New ConversionItem("Candela per Square Meter", 10000, "cd/m2"),
                    New ConversionItem("Footcandles", 10.763910417, Nothing),
                    New ConversionItem("Footlamberts", 10000, "ft-L"),
                    New ConversionItem("Kilolux (Klux,klx)", 1000, Nothing),
                    New ConversionItem("Watt per Square Meter", 683, "W/m2"),
                    New ConversionItem("Lumen per mile^2", 3.86102158542E-07, "lm/mi2"),
                    New ConversionItem("Watts per Square Centimeter", 6.83E+6, "W/cm2"),
                    New ConversionItem("Centilux (clx,phot)", 0.01, "clx")
            })

        ' DefineBase reads the list through GetConversionItems(), so it must stay after
        ' SetConversionItems. The string Lux repeats the first entry's name exactly, so a rename
        ' there has to be made here too.
        ConversionRegistry.DefineBase(GetConversionItems(), New String() {"Lux"})
    End Sub

    ''' <summary>
    ''' Binds the base implementation to IConversion.Convert. The ByRef success value that the base
    ''' sets reaches the caller.
    ''' </summary>
    Public Function Convert(requestor As IConversionHost, fromScalar As Object, fromUnit As Object, toUnit As Object, ByVal otherArgs() As Object, ByRef success As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(requestor, fromScalar, fromUnit, toUnit, otherArgs, success)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return "Illuminance"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim info As New ConversionPair
        ' The Name attribute repeats the Name property's text, so the two change together.
        Dim xmlContents As String = "<Conversion Category=""Automotive"" Name=""Illuminance"" Populate=""SingleVariable"" Metric=""True""/>"

        info.SetSourceName(Name)
        info.SetTargetName(xmlContents)

        info.SetOptions(GetConvertFromList().ToList)

        ' Find stops at the first match, and Lux is the first entry, so the predicate tests only
        ' that one item. If Lux moved below Footcandles or Kilolux, Trim would run on the
        ' abbreviations of entries built with Nothing. The comparison is on the whole trimmed
        ' string, so clx does not match lx.
        info.SetItem(GetConversionItems().Find(
            Function(i) i.GetUnit().Abbreviation.Trim() = "lx"))

        Return info
    End Function

    Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        ' The source list, the target list and the options all come from this one call.
        Return ConversionItem.BuildDisplayNames(GetConversionItems())
    End Function

    Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Offers as targets exactly the units offered as sources.
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Initialize, DeInitialize, BeforeSave and AfterOpen are empty, because the constructor
    ''' already builds and registers everything.
    ''' </summary>
    Public Sub Initialize(ByRef RequestInitiator As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Saving is allowed, and both override flags return False.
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
        ' Returning Nothing declares no extra arguments. Convert only passes otherArgs through.
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef RequestInitiator As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
