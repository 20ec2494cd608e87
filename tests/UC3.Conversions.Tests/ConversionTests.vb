''' <summary>
''' Conversions as the program runs them: a conversion class is made by name and converted through
''' its own IConversion.Convert, with a host that records what the conversion reports.
''' </summary>
Public Class ConversionTests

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
        Return CType(Activator.CreateInstance(GetType(NumericalConversion).Assembly.GetType("Universal_Converter_3.Conversions." & name, True)), IConversion)
    End Function

    Private Shared Function Run(name As String, data As String, convertFrom As String, convertTo As String, Optional host As RecordingHost = Nothing) As Object
        Dim failed As Boolean
        Dim result = Make(name).Convert(If(host, New RecordingHost()), data, convertFrom, convertTo, Nothing, failed)
        Assert.False(failed, name & " reported an error")
        Return result.GetValue()
    End Function

    <Theory>
    <InlineData("Temperature", "100", "celsius", "kelvin", 373.15)>
    <InlineData("SpeedVelocity", "36", "kilometer per hour (kilometer_per_hour)", "meter per second (meter_per_second)", 10.0)>
    <InlineData("Force", "1", "Pound Force (N)", "Newton (N)", 4.4482216152605)>
    <InlineData("EnergyWork", "1", "Electron Volt (eV)", "Joule (J)", 1.60217733E-19)>
    <InlineData("Frequency", "60", "RPM", "Hertz (s-1)", 1.0)>
    <InlineData("FuelConsumption", "23.5214583", "Miles Per gallon (US) (mpg (US))", "Litre Per 100 Kilometers (l/ 100km)", 10.0)>
    <InlineData("Illuminance", "1", "Kilolux (Klux,klx) (Kilolux)", "Lux (lx)", 1000.0)>
    <InlineData("Typography", "1", "pica (pc)", "point", 12.0)>
    <InlineData("Torque", "100", "newton centimetre (N·cm)", "Newton Metre (Newton Metres)", 1.0)>
    <InlineData("MomentOfInertia", "1", "lbm*ft^2", "kg*m^2", 0.04214011)>
    <InlineData("Time", "1", "fortnight (14 days) (fortnight)", "day (d)", 14.0)>
    <InlineData("DataStorage", "1", "kibibyte (byte)", "byte (Bytes)", 1024.0)>
    <InlineData("DataTransferRate", "1", "kBps  (bps von si)", "bps (bits/second)", 8000.0)>
    <InlineData("ConcentrationMolar", "1000", "mole per cubic meter (mmol/m3)", "gram molecules per liter; moles per liter (M)", 1.0)>
    <InlineData("MagneticFlux", "100000000", "maxwell (Mx)", "weber (Wb)", 1.0)>
    <InlineData("MagneticFluxDensity", "10000", "gauss (Gs or G)", "tesla (T)", 1.0)>
    <InlineData("MagneticMoment", "1", "dyne centimetre per gauss (dyn cm/Gs)", "joule per tesla (J/T)", 0.001)>
    <InlineData("MagneticPermeability", "1", "weber per ampere metre (Wb A m)", "henry per metre (H/m)", 1.0)>
    <InlineData("MagnetomotiveForce", "1", "gilbert (Gb)", "ampere-turn (At)", 0.795774715)>
    <InlineData("FlowRateVolume", "1", "US FL Ounce per Second (Cubic Meter per Second)", "Cubic Meter per Second (m³.s⥄)", 2.95735295625E-05)>
    <InlineData("MassFlowRate", "60", "kilogram per minute (kg/min)", "kilogram per second (kg/s)", 1.0)>
    <InlineData("MassTransferCoefficient", "1", "feet per second (ft/s)", "metre per second (m/s)", 0.3048)>
    <InlineData("MassFluxDensity", "1", "kilogram per second square centimetre (kg/(s cm²))", "kilogram per second square metre (kg/(s m²))", 10000.0)>
    <InlineData("MolarFlowRate", "60", "kilomol per minute (kmol/min)", "kilomol per second (kmol/s)", 1.0)>
    <InlineData("HeatFluxDensity", "1", "Watts per Square Centimeter (W/cm2)", "Watt per Square Meter (W/m2)", 10000.0)>
    <InlineData("HeatTransferCoefficient", "1", "Joules per Second Square Meter (J/s*m2*K)", "Watts per Square Meter (W/m2) (W/m2K)", 1.0)>
    <InlineData("LinearCurrentDensity", "1", "Ampere per Centimeter (A/cm)", "Ampere per Meter (A/m)", 100.0)>
    <InlineData("LuminousIntensity", "1", "New Candle (cd)", "Candela (cd)", 1.0)>
    <InlineData("MagneticFieldStrength", "1", "Oersted (Oe)", "Ampere per Meter (A/m)", 79.577471546)>
    <InlineData("MomentumFlowRate", "1", "lbm*ft^2/s^2", "kg*m^2/s^2", 0.0421401100938048)>
    <InlineData("MomentumFlux", "1", "dyne/cm^2", "Pa", 0.1)>
    <InlineData("RadiationActivity", "1", "Curie (megabecquerel)", "Becquerel (Curie)", 37000000000.0)>
    <InlineData("RadiationExposure", "1", "Roentgen (C/kg)", "Coulombs per Kilogram (Roentgen)", 0.000258)>
    <InlineData("SecondMomentOfArea", "1", "Inches^4 (in^4)", "Millimetres^4 (mm^4)", 416231.426)>
    <InlineData("SpecificSurface", "1", "square meter per gram (square_meter_per_gram)", "square meter per kilogram (square_meter_per_kilogram)", 1000.0)>
    <InlineData("SpecificVolume", "1000", "milliliter per gram (milliliter_per_gram)", "cubic meter per kilogram (cubic_meter_per_kilogram)", 1.0)>
    <InlineData("SurfaceChargeDensity", "1", "millicoulomb per square centimeter (millicoulomb_per_square_centimeter)", "coulomb per square meter (coulomb_per_square_meter)", 10.0)>
    <InlineData("SurfaceCurrentDensity", "1", "ampere per square centimeter (ampere_per_square_centimeter)", "ampere per square meter (ampere_per_square_meter)", 10000.0)>
    <InlineData("SurfaceTension", "1", "dyne per centimeter (dyne_per_centimeter)", "millinewton per meter (millinewton_per_meter)", 1.0)>
    <InlineData("ThermalConductivity", "1", "calories per second per centimetre-kelvin (cal/(s·cm·K))", "Watts per Metre-Kelvin (W/(m·K))", 418.4)>
    <InlineData("ThermalExpansion", "1", "per degree Fahrenheit (1/°F)", "per degree Celsius (1/°C)", 1.8)>
    <InlineData("ThermalResistance", "100", "kelvin-centimetres per watt (K·cm/W)", "Kelvin-Metres per Watt (K·m/W)", 1.0)>
    <InlineData("WeightMass", "1", "pound (lb)", "troy ounce", 14.5833333)>
    <InlineData("Power", "1", "HP (Mechanical) (Horsepower)", "Kilowatt (Watt)", 0.74569987158227)>
    <InlineData("PowerDensity", "1", "British thermal unit (IT)/(hr ft^2) (Kilocalorie IT per hour)", "Watt per square meter (Watt)", 3.15459075)>
    <InlineData("FuelEfficiency", "10", "Liters per 100km (L/100km)", "Kilometers per Liter (km/L)", 10.0)>
    <InlineData("HeatDensity", "1", "Kilocalories per Cubic Meter (kcal/m3)", "Joule per Meter Cubed (J/m3)", 4184.0)>
    <InlineData("HenrysLaw", "1", "Grams per Cubic Meter (g/m3)", "Grains per US Gallon (grain/US-gal)", 0.0584178)>
    <InlineData("HVACEfficiency", "10", "Energy Efficency Ratio (EER)", "Britich Thermal Unit per Hour (Btu/hr) per Watt (Btu/hr/W)", 10.0)>
    <InlineData("Permeability", "1", "Darcy", "ft^2 (m^2)", 1.062315E-11)>
    <InlineData("MolarHeatCapacity", "1", "Btu/(lbmol* °F) (Btu/(lbmol*°F))", "Btu/(lbmol* °R) (Btu/(lbmol*°R))", 1.0)>
    Public Sub ConvertsAKnownValue(name As String, data As String, convertFrom As String, convertTo As String, expected As Double)
        Dim actual = CDbl(Run(name, data, convertFrom, convertTo))
        Assert.True(Math.Abs(actual - expected) <= Math.Abs(expected) * 0.000001, String.Format("{0}: {1} {2} gave {3} {4}, expected {5}", name, data, convertFrom, actual, convertTo, expected))
    End Sub

    <Fact>
    Public Sub AnEntryThatIsNoNumberGoesToTheHost()
        Dim host As New RecordingHost()
        Dim failed As Boolean
        Make("Temperature").Convert(host, "abc", "celsius", "kelvin", Nothing, failed)
        Assert.True(failed)
        Assert.Equal(1, host.InvalidEntries)
    End Sub

    <Fact>
    Public Sub RomanNumeralsBothWays()
        Assert.Equal("MCMXCIV", Run("RomanNumerals", "1994", "Numerals", "Roman Numerals"))
        Assert.Equal("1994", CStr(Run("RomanNumerals", "mcmxciv", "Roman Numerals", "Numerals")))
    End Sub

    <Fact>
    Public Sub NumberSystems()
        Assert.Equal("FF", Run("NumberSystemHex", "255", "Decimal", "Hexadecimal"))
        Assert.Equal(255L, CLng(Run("NumberSystemHex", "FF", "Hexadecimal", "Decimal")))
        Assert.Equal("1010", CStr(Run("NumberSystemBinary", "10", "Decimal", "Binary")))
        Assert.Equal(10L, CLng(Run("NumberSystemBinary", "1010", "Binary", "Decimal")))
        Assert.Equal("17", CStr(Run("NumberSystemOctal", "15", "Decimal", "Octal")))
        Assert.Equal(15L, CLng(Run("NumberSystemOctal", "17", "Octal", "Decimal")))
    End Sub

    <Fact>
    Public Sub AsciiBothWays()
        Assert.Equal("72 105", Run("ASCII", "Hi", "2char", "ASCII"))
        Assert.Equal("Hi", Run("ASCII", "72 105", "ASCII", "2char"))
    End Sub

    <Fact>
    Public Sub ShoeAndPaperSizes()
        Assert.Equal("7 1/2", Run("ShoeSizeFemale", "5", "UK", "USA"))
        Assert.Equal("Paper size A4 = mm: 210 x 297 = inches: 8.25 x 11.75", Run("PaperSizes", "", "A4", "Any"))
    End Sub

    <Fact>
    Public Sub FractionsBothWays()
        Assert.Equal("0.75", CStr(Run("FractionsAndDecimals", "3/4", "Fraction", "Decimal")))
        Assert.Equal("3/4", CStr(Run("FractionsAndDecimals", "0.75", "Decimal", "Fraction")))
    End Sub

    <Fact>
    Public Sub TimeZoneShowsTheTimeInTheChosenZone()
        ' A zone one hour ahead of local time: the time there, then the offset, 1.0 hour.
        Dim zone = TimeZoneInfo.GetSystemTimeZones().First(Function(z) z.GetUtcOffset(Date.UtcNow) - TimeZoneInfo.Local.GetUtcOffset(Date.Now) = TimeSpan.FromHours(1))
        Dim result = CStr(Run("TimeZone", "", "Tick (20 minutes)", zone.DisplayName))
        Dim there = TimeZoneInfo.ConvertTime(DateTimeOffset.Now, zone)
        Assert.Equal(there.ToString("hh:mm tt,").TrimStart("0"c) & " 1.0 hour", result)
    End Sub

    <Fact>
    Public Sub WeddingAnniversariesBothWays()
        Assert.Equal("Silver", Run("WeddingAnniversary", "25", "year", "anniversary"))
        Assert.Equal("50", Run("WeddingAnniversary", "gold", "anniversary", "year"))
        Dim host As New RecordingHost()
        Dim failed As Boolean
        Make("WeddingAnniversary").Convert(host, "56", "year", "anniversary", Nothing, failed)
        Assert.True(failed)
        Assert.Single(host.Feedback)
    End Sub

    <Fact>
    Public Sub ResponseFormats()
        Dim request As New ConversionRequest(Make("Temperature"), "1", "celsius", "kelvin")
        Dim response As New ConversionResponse(request, New ConversionResult(1234.5678, CType("K", Unit)), False)
        Universal_Converter_3.Globals.GetUserSettings().SetRoundingType(Universal_Converter_3.Globals.RoundingType.DecimalPlaces)
        Assert.Equal("1234.57 K", response.FormatDecimalPlaces(2))
        Assert.Equal("1.23E+3 K", response.FormatSignificant(3))
        Assert.Equal("373 K", New ConversionResponse(request, New ConversionResult(373.15, CType("K", Unit)), False).FormatSignificant(3))
        Assert.Equal("1.234568 E +3 K", response.FormatRoundedWithUnit(3))
        Assert.Equal("1,234.57 K", response.FormatGroupedWithUnit(2))
        Assert.Equal("1 234.567 8 K", response.FormatFullyGroupedWithUnit(5))
    End Sub

End Class
