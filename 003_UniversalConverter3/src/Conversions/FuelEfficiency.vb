' Defines a fuel-efficiency unit set on top of NumericalConversion and answers the host's
' IConversion queries from it. The constructor fills the item list and then passes it to
' ConversionRegistry.DefineBase. Convert forwards to the base. GetConversionInfo,
' GetConvertFromList and GetConvertToList all build their strings from those same items, so
' adding, renaming or reordering an entry changes every list the host receives. The open, save and
' initialize hooks do nothing.
Namespace Conversions
<Serializable>
Public NotInheritable Class FuelEfficiency
    Inherits NumericalConversion
    Implements IConversion

    ''' <summary>
    ''' Builds the unit list once per instance. The first four entries pass a constant factor, the
    ''' next eighteen a lambda, and the last six AddressOf a Shared function of the input value.
    ''' </summary>
    Public Sub New()
        ' Each function entry divides a constant by the input, so a larger input gives a smaller
        ' result. For example, an input of 20 gives 100 / 20 = 5 for Liters per 100km and 160.9344
        ' / 20 = 8.04672 for Liters per 100miles. The gallon constants come back at 1, 100 and
        ' 1000 times their size in the per Mile, per 100 Mile and per 1000 Mile entries, and the
        ' Canada entries reuse the imperial ones. Cubic Meters per Mile is the Litres per mile
        ' constant times 0.001.
        SetConversionItems(
            New List(Of ConversionItem) From {
                    New ConversionItem(
                        "Kilometers per Liter",
                        1,
                        "km/L"),
                    New ConversionItem(
                        "Miles per Liter",
                        1.609344,
                        "mi/L"),
                    New ConversionItem(
                        "Miles per Imperial Gallon",
                        0.3540061899346471,
                        "mi/imp gal"),
                    New ConversionItem(
                        "Miles per US Gallon",
                        0.425143707430272,
                        "mi/us gal"),
                    New ConversionItem(
                        "Litres per Kilometer",
                        Function(v) 1 / v,
                        "L/km"),
                    New ConversionItem(
                        "Litres per meter",
                        Function(v) 0.001 / v,
                        "L/km"),
                    New ConversionItem(
                        "Litres per mile",
                        Function(v) 1.609344 / v,
                        "L/km"),
                    New ConversionItem(
                        "Liters per 100km",
                        Function(v) 100 / v,
                        "L/100km"),
                    New ConversionItem(
                        "Liters per 100miles",
                        Function(v) 160.9344 / v,
                        "L/100km"),
                    New ConversionItem(
                        "Cubic Meters per Kilometer",
                        Function(v) 0.001 / v,
                        "m3/km"),
                    New ConversionItem(
                        "Cubic Meters per Meter",
                        Function(v) 0.000001 / v,
                        "m3/km"),
                    New ConversionItem(
                        "Cubic Meters per Mile",
                        Function(v) 0.0016093440000000002 / v,
                        "m3/km"),
                    New ConversionItem(
                        "Cubic Feet per Mile",
                        Function(v) 0.056833447000227334 / v,
                        "ft3/mi"),
                    New ConversionItem(
                        "Cubic Inches per Mile",
                        Function(v) 98.20819641639284 / v,
                        "in3/mi"),
                    New ConversionItem(
                        "Gallons per Mile (Imperial)",
                        Function(v) 0.3540061899346471 / v,
                        "gal/mi (imperial)"),
                    New ConversionItem(
                        "Gallons per Mile (US)",
                        Function(v) 0.425143707430272 / v,
                        "gal/mi (imperial)"),
                    New ConversionItem(
                        "Gallons per 100 Mile (Imperial)",
                        Function(v) 35.40061899346471 / v,
                        "gal/100mi (imperial)"),
                    New ConversionItem(
                        "Gallons per 100 miles (US)",
                        Function(v) 42.51437074302721 / v,
                        "gal/100mi (imperial)"),
                    New ConversionItem(
                        "Gallons per 1000 Mile (Imperial)",
                        Function(v) 354.0061899346471 / v,
                        "gal/1000mi (imperial)"),
                    New ConversionItem(
                        "Gallons per 1000 miles (US)",
                        Function(v) 425.143707430272 / v,
                        "gal/1000mi (imperial)"),
                    New ConversionItem(
                        "Gallons per 1000 Miles (Canada)",
                        Function(v) 354.0061899346471 / v,
                        "gal/1000mi (canada)"),
                    New ConversionItem(
                        "Gallons per 1000 miles (US)",
                        Function(v) 425.143707430272 / v,
                        "gal/1000mi (canada)"),
                    New ConversionItem(
                        "Deciliters per Kilometer",
                        AddressOf deciLperMI,
                        "dl/km"),
                    New ConversionItem(
                        "Deciliters Per Meter",
                        AddressOf deciLperMET,
                        "dl/km"),
                    New ConversionItem(
                        "Deciliters Per Mile",
                        AddressOf deciLperMILE,
                        "dl/mi"),
                    New ConversionItem(
                        "Deciliters Per 10 Miles",
                        AddressOf deciLper10MILE,
                        "dl/10mi"),
                    New ConversionItem(
                        "Centimeters per Kilometer",
                        AddressOf centiPerKm,
                        "dl/mi"),
                    New ConversionItem(
                        "Centimeters per Mile",
                        AddressOf centiPerMILE,
                        "dl/10mi")
     })
        ' DefineBase reads the list back through GetConversionItems(), so both calls have to stay
        ' after SetConversionItems. The names passed here repeat entry names from the list
        ' exactly, so renaming an entry means changing the string here as well.
        ConversionRegistry.DefineBase(GetConversionItems(), New String() {"Deciliters per Kilometer"})
        ' The second call names Kilometers per Liter, which is the only entry with factor 1. The
        ' two calls run in the order written.
        ConversionRegistry.DefineBase(GetConversionItems(), New String() {"Kilometers per Liter"})
    End Sub

    ''' <summary>
    ''' Binds the base implementation to IConversion.Convert. Because success is ByRef, whatever the
    ''' base assigns to it reaches the caller.
    ''' </summary>
    Public Function Convert(requestor As IConversionHost, fromScalar As Object, fromUnit As Object, toUnit As Object, ByVal otherArgs() As Object, ByRef success As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(requestor, fromScalar, fromUnit, toUnit, otherArgs, success)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return "Fuel Efficiency"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim info As New ConversionPair
        ' The Name attribute repeats the literal text of the Name property, so a rename has to
        ' change both.
        Dim xmlContents As String = "<Conversion Category=""Automotive"" Name=""Fuel Efficiency"" Populate=""SingleVariable"" Metric=""True""/>"

        info.SetSourceName(Name)
        ' The target name carries the XML descriptor, not a unit name, while the source name is
        ' the plain Name.
        info.SetTargetName(xmlContents)

        ' The options are the same display names that GetConvertFromList returns, copied into a
        ' List. No default item is set here.
        info.SetOptions(GetConvertFromList().ToList)

        Return info
    End Function

    Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        ' GetConvertToList and GetConversionInfo both go through this call, so the source list,
        ' the target list and the options come from one set of items.
        Return ConversionItem.BuildDisplayNames(GetConversionItems())
    End Function

    Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Offers as targets exactly the units offered as sources.
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Initialize, DeInitialize, BeforeSave and AfterOpen are all empty, because the constructor
    ''' already builds everything the instance uses.
    ''' </summary>
    Public Sub Initialize(ByRef RequestInitiator As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Saving is allowed, and both override flags below return False, so this class takes over
    ''' neither open nor save.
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
        ' Returning Nothing declares no extra arguments. Convert passes otherArgs on to the base
        ' without reading it.
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef RequestInitiator As IConversionHost) Implements IConversion.DeInitialize

    End Sub

    ''' <summary>
    ''' value is Object, so the division is late-bound and the file needs Option Strict Off. The
    ''' result falls as the input rises: 50 gives 10 / 50 = 0.2.
    ''' </summary>
    Private Shared Function deciLperMI(value As Object) As Double
        ' An input that cannot be converted to a number throws at run time, because the division
        ' is resolved only then.
        Return CDbl(10 / value)
    End Function

    Private Shared Function deciLperMET(value As Object) As Double
        ' The constant is a thousandth of deciLperMI's 10, so the same input gives a result 1000
        ' times smaller: 50 gives 0.0002.
        Return CDbl(0.01 / value)
    End Function

    ''' <summary>
    ''' 16.09344 is ten times the Litres per mile constant above, a litre being ten decilitres. An
    ''' input of 10 gives 1.609344.
    ''' </summary>
    Private Shared Function deciLperMILE(value As Object) As Double
        Return CDbl(16.09344 / value)
    End Function

    ''' <summary>
    ''' Uses 10 times the deciLperMILE constant, so the same input gives 10 times its result.
    ''' </summary>
    Private Shared Function deciLper10MILE(value As Object) As Double
        Return CDbl(160.9344 / value)
    End Function

    Private Shared Function centiPerKm(value As Object) As Double
        ' The constant is a hundredth of centiPerMILE's. For an input of 10 this returns
        ' 35.400618995592.
        Return CDbl(354.00618995592 / value)
    End Function

    Private Shared Function centiPerMILE(value As Object) As Double
        ' For the same input of 10 this returns 3540.0618995592, 100 times the centiPerKm result.
        Return CDbl(35400.618995592 / value)
    End Function

End Class
End Namespace
