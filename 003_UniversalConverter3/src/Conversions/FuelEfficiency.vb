Namespace Conversions
''' <summary>
''' Fuel efficiency module. The unit list mixes constant factors with formula entries. Kilometers
''' per Liter carries factor 1.
''' </summary>
<Serializable>
Public NotInheritable Class FuelEfficiency
    Inherits NumericalConversion
    Implements IConversion

    ''' <summary>
    ''' Builds the unit list once per instance. The first twenty-two entries pass a constant factor.
    ''' The last six pass AddressOf a Shared function of the input value.
    ''' </summary>
    Public Sub New()
        SetConversionItems(
            New List(Of ConversionItem) From {
                    New ConversionItem(
                        "Kilometers per Liter",
                        1,
                        "km/L"),
                    New ConversionItem(
                        "Miles per Liter",
                        1609.344,
                        "mi/L"),
                    New ConversionItem(
                        "Miles per Imperial Gallon",
                        1853.24496,
                        "mi/imp gal"),
                    New ConversionItem(
                        "Miles per US Gallon",
                        489.5755247,
                        "mi/us gal"),
                    New ConversionItem(
                        "Litres per Kilometer",
                        264.1720524,
                        "L/km"),
                    New ConversionItem(
                        "Litres per meter",
                        0.264172052,
                        "L/km"),
                    New ConversionItem(
                        "Litres per mile",
                        0.219968799,
                        "L/km"),
                    New ConversionItem(
                        "Liters per 100km",
                        425.1437075,
                        "L/100km"),
                    New ConversionItem(
                        "Liters per 100miles",
                        354.00619,
                        "L/100km"),
                    New ConversionItem(
                        "Cubic Meters per Kilometer",
                        0.001,
                        "m3/km"),
                    New ConversionItem(
                        "Cubic Meters per Meter",
                        1000,
                        "m3/km"),
                    New ConversionItem(
                        "Cubic Meters per Mile",
                        0.001307951,
                        "m3/km"),
                    New ConversionItem(
                        "Cubic Feet per Mile",
                        0.035314667,
                        "ft3/mi"),
                    New ConversionItem(
                        "Cubic Inches per Mile",
                        61.02374409,
                        "in3/mi"),
                    New ConversionItem(
                        "Gallons per Mile (Imperial)",
                        1.056688209,
                        "gal/mi (imperial)"),
                    New ConversionItem(
                        "Gallons per Mile (US)",
                        0.879875195,
                        "gal/mi (imperial)"),
                    New ConversionItem(
                        "Gallons per 100 Mile (Imperial)",
                        2.113376419,
                        "gal/100mi (imperial)"),
                    New ConversionItem(
                        "Gallons per 100 miles (US)",
                        1.759750389,
                        "gal/100mi (imperial)"),
                    New ConversionItem(
                        "Gallons per 1000 Mile (Imperial)",
                        4.226752838,
                        "gal/1000mi (imperial)"),
                    New ConversionItem(
                        "Gallons per 1000 miles (US)",
                        3.519500777,
                        "gal/1000mi (imperial)"),
                    New ConversionItem(
                        "Gallons per 1000 Miles (Canada)",
                        33.8140227,
                        "gal/1000mi (canada)"),
                    New ConversionItem(
                        "Gallons per 1000 miles (US)",
                        35.19500777,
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
        ' Both strings repeat display names from the list above, so renaming an entry there means
        ' changing the string here too. The calls run in this order, with Kilometers per Liter
        ' passed last.
        ConversionRegistry.DefineBase(GetConversionItems(), New String() {"Deciliters per Kilometer"})
        ConversionRegistry.DefineBase(GetConversionItems(), New String() {"Kilometers per Liter"})
    End Sub

    ''' <summary>
    ''' Delegates unchanged to NumericalConversion. success is ByRef so the base call's result flag
    ''' reaches the caller.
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
        ' Populate and Metric describe the module to the catalogue. The Name attribute repeats the
        ' Name property.
        Dim xmlContents As String = "<Conversion Category=""Automotive"" Name=""Fuel Efficiency"" Populate=""SingleVariable"" Metric=""True""/>"

        info.SetSourceName(Name)
        info.SetTargetName(xmlContents)

        ' The from and to lists are identical, so this one list covers both sides.
        info.SetOptions(GetConvertFromList().ToList)

        Return info
    End Function

    Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(GetConversionItems())
    End Function

    Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Any unit can be a target, so the to-list is the from-list.
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Nothing to set up, since the unit list is built in the constructor and needs no host.
    ''' </summary>
    Public Sub Initialize(ByRef RequestInitiator As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            Return ""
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

    Public Sub BeforeSave(ByRef request As ConversionRequest, ByVal RequestInitiator As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal request As ConversionRequest, ByVal RequestInitiator As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' No extra arguments. This returns Nothing, not an empty array, so callers must test for
    ''' Nothing before reading a length.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef RequestInitiator As IConversionHost) Implements IConversion.DeInitialize

    End Sub

    ''' <summary>
    ''' value is Object, so the division is late-bound and the file needs Option Strict Off. The
    ''' result falls as the input rises: 50 gives 100000 / 50 = 2000.
    ''' </summary>
    Private Shared Function deciLperMI(value As Object) As Double
        Return CDbl(100000 / value)
    End Function

    Private Shared Function deciLperMET(value As Object) As Double
        Return CDbl(1 / value)
    End Function

    ''' <summary>
    ''' 425.14370749763 is the Liters per 100km factor above at full precision. An input of 10 gives
    ''' 42.514370749763.
    ''' </summary>
    Private Shared Function deciLperMILE(value As Object) As Double
        Return CDbl(425.14370749763 / value)
    End Function

    ''' <summary>
    ''' Uses 100 times the deciLperMILE constant, so the same input gives 100 times its result.
    ''' </summary>
    Private Shared Function deciLper10MILE(value As Object) As Double
        Return CDbl(42514.370749763 / value)
    End Function

    ''' <summary>
    ''' 354.00618995592 is the Liters per 100miles factor above at full precision.
    ''' </summary>
    Private Shared Function centiPerKm(value As Object) As Double
        Return CDbl(354.00618995592 / value)
    End Function

    ''' <summary>
    ''' Uses 100 times the centiPerKm constant. An input of 2 gives 17700.309497796.
    ''' </summary>
    Private Shared Function centiPerMILE(value As Object) As Double
        Return CDbl(35400.618995592 / value)
    End Function

End Class
End Namespace
