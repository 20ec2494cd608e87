''' <summary>
''' Conversions as the program runs them: a conversion class is made by name and converted through
''' its own IConversion.Convert, with a host that records what the conversion reports.
''' </summary>
Public Class ConversionTests

    ''' <summary>
    ''' RecordingHost counts ShowInvalidEntryError calls and keeps the first argument of each
    ''' ShowFeedback call, so a test can count the messages a conversion raised.
    ''' </summary>
    Private NotInheritable Class RecordingHost
        Implements IConversionHost

        Public InvalidEntries As Integer
        Public Feedback As New List(Of String)

        Public Sub ShowFeedback(email As String, name As String, rating As IConversionHost.FeedbackCallback) Implements IConversionHost.ShowFeedback
            Feedback.Add(email)
        End Sub

        Public Sub ShowInvalidEntryError(provider As IConversion) Implements IConversionHost.ShowInvalidEntryError
            InvalidEntries += 1
        End Sub

        ''' <summary>
        ''' These fixed values are not checked by any test here.
        ''' </summary>
        Public Function GetVersion() As String Implements IConversionHost.GetVersion
            Return "3"
        End Function

        Public ReadOnly Property InvalidEntryErrorMessage As String Implements IConversionHost.InvalidEntryErrorMessage
            Get
                Return "Invalid entry"
            End Get
        End Property
    End Class

    Private Shared Function Make(name As String) As IConversion
        ' The class is looked up by its full name in the assembly that holds NumericalConversion.
        ' Passing True makes a wrong name throw instead of giving Nothing, and the class needs a
        ' parameterless constructor.
        Return CType(Activator.CreateInstance(GetType(NumericalConversion).Assembly.GetType("Universal_Converter_3.Conversions." & name, True)), IConversion)
    End Function

    Private Shared Function Run(name As String, data As String, convertFrom As String, convertTo As String, Optional host As RecordingHost = Nothing) As Object
        Dim failed As Boolean
        ' Convert reports failure through the ByRef failed flag rather than by throwing. Run
        ' asserts that the flag stayed False before it unwraps the result with GetValue.
        Dim result = Make(name).Convert(If(host, New RecordingHost()), data, convertFrom, convertTo, Nothing, failed)
        Assert.False(failed, name & " reported an error")
        Return result.GetValue()
    End Function

    ' One row for each path through NumericalConversion.Convert: a formula, a plain factor and a
    ' reciprocal.
    <Theory>
    <InlineData("Temperature", "100", "celsius", "kelvin", 373.15)>
    <InlineData("Force", "1", "Pound Force (N)", "Newton (N)", 4.4482216152605)>
    <InlineData("Force", "1", "Kilogram Force Meters Newton (m.N)", "Newton (N)", 9.80665)>
    <InlineData("FuelConsumption", "23.5214583", "Miles Per gallon (US) (mpg (US))", "Litre Per 100 Kilometers (l/ 100km)", 10.0)>
    <InlineData("DataStorage", "1", "double word", "word", 2.0)>
    <InlineData("DataStorage", "1", "quad word", "word", 4.0)>
    Public Sub ConvertsAKnownValue(name As String, data As String, convertFrom As String, convertTo As String, expected As Double)
        ' The FuelConsumption row takes the reciprocal path: 235.214583 / 23.5214583 mpg gives 10
        ' l/100km.
        Dim actual = CDbl(Run(name, data, convertFrom, convertTo))
        ' The tolerance is relative: for 373.15 any result within 0.00037315 passes. An expected
        ' value of 0 would demand an exact match.
        Assert.True(Math.Abs(actual - expected) <= Math.Abs(expected) * 0.000001, String.Format("{0}: {1} {2} gave {3} {4}, expected {5}", name, data, convertFrom, actual, convertTo, expected))
    End Sub

    <Fact>
    Public Sub AnEntryThatIsNoNumberGoesToTheHost()
        Dim host As New RecordingHost()
        Dim failed As Boolean
        ' Text that is no number sets failed and must reach the host exactly once as an invalid
        ' entry.
        Make("Temperature").Convert(host, "abc", "celsius", "kelvin", Nothing, failed)
        Assert.True(failed)
        Assert.Equal(1, host.InvalidEntries)
    End Sub

    <Fact>
    Public Sub RomanNumeralsBothWays()
        Assert.Equal("MCMXCIV", Run("RomanNumerals", "1994", "Numerals", "Roman Numerals"))
        ' Lower-case numerals are accepted. CStr is applied because this direction need not return
        ' a string.
        Assert.Equal("1994", CStr(Run("RomanNumerals", "mcmxciv", "Roman Numerals", "Numerals")))
    End Sub

    <Fact>
    Public Sub NumberSystems()
        Assert.Equal("FF", Run("NumberSystemHex", "255", "Decimal", "Hexadecimal"))
        ' Results in the decimal direction are compared through CLng, and results in the other
        ' direction as strings.
        Assert.Equal(255L, CLng(Run("NumberSystemHex", "FF", "Hexadecimal", "Decimal")))
        Assert.Equal("1010", CStr(Run("NumberSystemBinary", "10", "Decimal", "Binary")))
        Assert.Equal(10L, CLng(Run("NumberSystemBinary", "1010", "Binary", "Decimal")))
        Assert.Equal("17", CStr(Run("NumberSystemOctal", "15", "Decimal", "Octal")))
        Assert.Equal(15L, CLng(Run("NumberSystemOctal", "17", "Octal", "Decimal")))
    End Sub

    <Fact>
    Public Sub AsciiBothWays()
        ' Each character becomes its code, with codes separated by single spaces: H is 72 and i is
        ' 105.
        Assert.Equal("72 105", Run("ASCII", "Hi", "2char", "ASCII"))
        Assert.Equal("Hi", Run("ASCII", "72 105", "ASCII", "2char"))
    End Sub

    <Fact>
    Public Sub ShoeAndPaperSizes()
        Assert.Equal("7 1/2", Run("ShoeSizeFemale", "5", "UK", "USA"))
        ' Paper sizes take empty data, with the size name passed as convertFrom and "Any" as
        ' convertTo.
        Assert.Equal("Paper size A4 = mm: 210 x 297 = inches: 8.25 x 11.75", Run("PaperSizes", "", "A4", "Any"))
        Assert.Equal("Paper size A = mm: 431.8 x 558.8 = inches: 17 x 22", Run("PaperSizes", "", "A", "Any"))
        Assert.Equal("Paper size Photo 3Rx5 = mm: 89 x 127 = inches: 3.5 x 5", Run("PaperSizes", "", "Photo 3Rx5", "Any"))
        Assert.Equal("Paper size Photo 5Rx7 = mm: 127 x 178 = inches: 5 x 7", Run("PaperSizes", "", "Photo 5Rx7", "Any"))
    End Sub

    ' The information on a category names its base unit: the item of that name, not another item
    ' that carries the name as its unit text.
    <Theory>
    <InlineData("EnergyWork", "Joule")>
    <InlineData("Force", "Newton")>
    <InlineData("FlowRateVolume", "Cubic Meter per Second")>
    <InlineData("PowerDensity", "Watt per square meter")>
    Public Sub TheInformationNamesTheBaseUnit(name As String, baseUnit As String)
        ' The base unit is read from the id of the item in the conversion info.
        Assert.Equal(baseUnit, Make(name).GetConversionInfo().GetItem().GetId())
    End Sub

    <Fact>
    Public Sub FractionsBothWays()
        Assert.Equal("0.75", CStr(Run("FractionsAndDecimals", "3/4", "Fraction", "Decimal")))
        Assert.Equal("3/4", CStr(Run("FractionsAndDecimals", "0.75", "Decimal", "Fraction")))
        Assert.Equal("0", CStr(Run("FractionsAndDecimals", "0", "Decimal", "Fraction")))
        ' A large whole number takes one pass, not one for each whole number below it.
        Dim large = Threading.Tasks.Task.Run(Function() CStr(Run("FractionsAndDecimals", "123456789012", "Decimal", "Fraction")))
        Assert.True(large.Wait(TimeSpan.FromSeconds(30)), "The search for the fraction did not end.")
        ' A whole number comes back over a denominator of 1.
        Assert.Equal("123456789012/1", large.Result)
    End Sub

    <Fact>
    Public Sub TimeZoneShowsTheTimeInTheChosenZone()
        ' Zones one hour ahead of and behind local time: the time there, then the offset.
        For Each offset In {"1.0", "-1.0"}
            ' First picks a system zone whose offset differs from local time by exactly the given
            ' number of hours right now. It throws if the machine has no such zone.
            Dim zone = TimeZoneInfo.GetSystemTimeZones().First(Function(z) z.GetUtcOffset(Date.UtcNow) - TimeZoneInfo.Local.GetUtcOffset(Date.Now) = TimeSpan.FromHours(CDbl(offset)))
            Dim result = CStr(Run("TimeZone", "", "Tick (20 minutes)", zone.DisplayName))
            Dim there = TimeZoneInfo.ConvertTime(DateTimeOffset.Now, zone)
            ' For a time there of 09:05 PM this gives "9:05 PM, 1.0 hour". TrimStart drops only
            ' the leading zero of the hour.
            Assert.Equal(there.ToString("hh:mm tt,").TrimStart("0"c) & " " & offset & " hour", result)
        Next
    End Sub

    ' Where the comma is the decimal separator: a number beyond Integer for Roman numerals, a
    ' fraction for the number systems, and byte codes asked for as byte codes, each refused with
    ' one message.
    <Theory>
    <InlineData("RomanNumerals", "99999999999", "Numerals", "Roman Numerals")>
    <InlineData("NumberSystemHex", "1,5", "Decimal", "Hexadecimal")>
    <InlineData("NumberSystemBinary", "1,5", "Decimal", "Binary")>
    <InlineData("NumberSystemOctal", "1,5", "Decimal", "Octal")>
    <InlineData("ASCII", "72 105", "ASCII", "ASCII")>
    Public Sub EntriesAConversionCannotTakeAreRefused(name As String, data As String, convertFrom As String, convertTo As String)
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' Under de-DE the comma is the decimal separator, so "1,5" parses as a fraction and is not
        ' rejected as text. The culture is restored in Finally so later tests keep their own.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Dim host As New RecordingHost()
            Dim failed As Boolean
            Make(name).Convert(host, data, convertFrom, convertTo, Nothing, failed)
            Assert.True(failed)
            ' Each refusal must go through ShowFeedback exactly once.
            Assert.Single(host.Feedback)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub WeddingAnniversariesBothWays()
        Assert.Equal("Silver", Run("WeddingAnniversary", "25", "year", "anniversary"))
        Assert.Equal("50", Run("WeddingAnniversary", "gold", "anniversary", "year"))
        Dim host As New RecordingHost()
        Dim failed As Boolean
        ' 56 years has no anniversary name, so it is refused with a single message.
        Make("WeddingAnniversary").Convert(host, "56", "year", "anniversary", Nothing, failed)
        Assert.True(failed)
        Assert.Single(host.Feedback)
    End Sub

    <Fact>
    Public Sub ResponseFormats()
        Dim request As New ConversionRequest(Make("Temperature"), "1", "celsius", "kelvin")
        Dim response As New ConversionResponse(request, New ConversionResult(1234.5678, CType("K", Unit)), False)
        ' The rounding type is set on the shared user settings before any format is checked. It
        ' stays set for later tests in the process.
        Universal_Converter_3.Globals.GetUserSettings().SetRoundingType(Universal_Converter_3.Globals.RoundingType.DecimalPlaces)
        Assert.Equal("1234.57 K", response.FormatDecimalPlaces(2))
        ' With three significant digits, 1234.5678 becomes 1.23E+3, while 373.15 below stays plain
        ' as 373.
        Assert.Equal("1.23E+3 K", response.FormatSignificant(3))
        Assert.Equal("373 K", New ConversionResponse(request, New ConversionResult(373.15, CType("K", Unit)), False).FormatSignificant(3))
        Assert.Equal("1.234568 E +3 K", response.FormatRoundedWithUnit(3))
        Assert.Equal("1,234.57 K", response.FormatGroupedWithUnit(2))
        ' Full grouping also splits the decimals into threes with spaces, so 1234.5678 becomes "1
        ' 234.567 8".
        Assert.Equal("1 234.567 8 K", response.FormatFullyGroupedWithUnit(5))
    End Sub

End Class
