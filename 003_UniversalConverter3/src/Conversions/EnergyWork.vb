' Builds a fixed table of energy and work units and serves it to the host through the IConversion
' members. The constructor collects ConversionItem entries, each a display name, a Double factor
' and an optional unit text. It passes the list to SetConversions, then reads it back with
' GetConversions so ConversionRegistry can mark "Joule" as the standard unit string.
' GetConvertFromList, GetConvertToList and GetConversionInfo draw on that stored table, while
' Convert hands each request unchanged to the NumericalConversion base. The lifecycle and save
' hooks do no work, so the table set in the constructor is the only state this class builds.
Imports Universal_Converter_3.Conversions
Namespace Conversions

    <Serializable>
    Public NotInheritable Class EnergyWork : Inherits Conversions.NumericalConversion : Implements IConversion

        Public Sub New()
            ' This list is local: it holds the entries only until SetConversions takes them, and
            ' they are passed on in the order of the Add calls below.
            Dim items As New List(Of ConversionItem)

            'to Joule
            items.Add(New ConversionItem("Joule", 1, CType("J", Unit)))
            ' Each entry pairs a name with a factor and a unit text that CType casts to Unit. The
            ' three electron-volt factors step by thousands: 1.60217733E-19 × 1000 =
            ' 1.60217733E-16 for keV, and × 1000 again gives 1.60217733E-13 for MeV.
            items.Add(New ConversionItem("Electron Volt", 1.60217733E-19, CType("eV", Unit)))
            items.Add(New ConversionItem("Electron Volt", 1.60217733E-16, CType("keV", Unit)))
            items.Add(New ConversionItem("Electron Volt", 1.60217733E-13, CType("MeV", Unit)))

            ' Nothing as the third argument gives the entry no unit text; AV Therm, BTU and
            ' several other entries below do the same.
            items.Add(New ConversionItem("ERG", 1.0E-7, Nothing))

            ' These four entries share one factor, the BTU (International) factor 1055.05585262
            ' further down times 1E15; only their unit text differs.
            items.Add(New ConversionItem("Quadrillion BTU", 1.05505585262E+18, CType("Terajoule (1012J)", Unit)))
            items.Add(New ConversionItem("Quadrillion BTU", 1.05505585262E+18, CType("Gigajoule (10⁹J)", Unit)))
            items.Add(New ConversionItem("Quadrillion BTU", 1.05505585262E+18, CType("Megajoule (10⁶J)", Unit)))
            items.Add(New ConversionItem("Quadrillion BTU", 1.05505585262E+18, CType("Kilojoule (10³J)", Unit)))

            items.Add(New ConversionItem("Watt Hour", 3600, CType("Joule", Unit)))

            'watt hour
            items.Add(New ConversionItem("Watt Minute", 60, CType("Watt Hour", Unit)))
            items.Add(New ConversionItem("Watt Second", 1, CType("Watt Minute", Unit)))

            ' The US Therm factor is 100000 times the BTU factor below: 1054.804 × 100000 =
            ' 105480400, the figure the later US Therm and Therm US entries also use.
            items.Add(New ConversionItem("US Therm", 105480400, CType("Joule", Unit)))
            items.Add(New ConversionItem("CE Therm", 105505585.257, CType("Joule", Unit)))
            items.Add(New ConversionItem("UK Therm", 105505585.257, CType("Joule", Unit)))
            items.Add(New ConversionItem("Gas Mark", 12660670.23144, CType("Joule", Unit)))
            items.Add(New ConversionItem("AV Therm", 4.019762798E+10, Nothing))
            items.Add(New ConversionItem("US Therm", 105480400, Nothing))

            'TNT
            items.Add(New ConversionItem("Tons TNT", 4.184E+9, CType("Gigajoule (GJ) (10⁹J)", Unit)))
            ' The TNT factors scale from Ton TNT's 4.184E+9: kiloton is × 1000 = 4.184E+12 and
            ' megaton is × 1000000 = 4.184E+15.
            items.Add(New ConversionItem("Megaton TNT", 4.184E+15, CType("Gigajoule (GJ) (10⁹J)", Unit)))
            items.Add(New ConversionItem("kiloton TNT", 4.184E+12, CType("Gigajoule (GJ) (10⁹J)", Unit)))
            items.Add(New ConversionItem("Ton TNT", 4.184E+9, CType("Gigajoule (GJ) (10⁹J)", Unit)))
            items.Add(New ConversionItem("Gram (-force) Centimeter", 9.80665E-5, CType("Joule (kg.m².s-²)", Unit)))

            'gram (-force) centimeter
            items.Add(New ConversionItem("Gram (-force) Centimeter", 9.80665E-5, CType("Gram (-Force) Meter", Unit)))
            items.Add(New ConversionItem("Gram Centimeter", 9.8066E-5, CType("Kilogram (-Force) Meter", Unit)))
            items.Add(New ConversionItem("Gram Centimeter².Seconds-²", 1.0E-7, CType("Gram (-Force) Centimeter", Unit)))

            'kilogram meter
            items.Add(New ConversionItem("kilogram meter", 9.80665, CType("Joule", Unit)))
            ' 9.80665 is the standard-gravity figure in m/s², the same number Force.vb uses for
            ' Kilogram Force, and both kilogram-meter entries carry it.
            items.Add(New ConversionItem("Kilogram (-force) Meter", 9.80665, CType("Joule", Unit)))

            'foot pound
            items.Add(New ConversionItem("Foot Pound Force", 1.355817948, CType("Newton Meter", Unit)))
            items.Add(New ConversionItem("Inch Pound Force", 0.112984829, CType("Newton Meter", Unit)))

            'ounce inch
            items.Add(New ConversionItem("Ounce Inch", 0.007061552, CType("Newton Meter", Unit)))

            'joule newton meter
            items.Add(New ConversionItem("Joule or Newton Meter", 1, CType("Joule", Unit)))
            items.Add(New ConversionItem("Volt Ampere", 1.3558179483314, CType("Joule", Unit)))
            items.Add(New ConversionItem("Kilogram Meter².Per²Seconds", 1, CType("Joule", Unit)))

            'newton centimeter
            items.Add(New ConversionItem("Newton Centimeter", 0.01, CType("Newton Meter", Unit)))

            'bushel pound
            items.Add(New ConversionItem("Bushel Pound", 0.0421401100938048, CType("Joule", Unit)))

            'psi psf
            items.Add(New ConversionItem("psi⨉ft³", 195.237654, Nothing))
            items.Add(New ConversionItem("psf⨉ft³", 1.35581795, Nothing))

            'rydberg hartree
            items.Add(New ConversionItem("Rydberg", 2.1798723611E-18, CType("Joule", Unit)))
            items.Add(New ConversionItem("Hartree (Atomic Unit)", 4.3597447222E-18, CType("Rydberg", Unit)))
            items.Add(New ConversionItem("Hartree (Atomic Unit)", 4.3597443419E-18, CType("Joule", Unit)))

            'tonne coal equivalent
            items.Add(New ConversionItem("Tonne Coal Equivalent", 2.93076E+10, Nothing))

            'other
            items.Add(New ConversionItem("BTU", 1054.804, Nothing))
            items.Add(New ConversionItem("IT Calorie", 4.1868, Nothing))
            items.Add(New ConversionItem("15-degree Calorie", 4.1855, Nothing))
            items.Add(New ConversionItem("ISO Calorie", 1055.87, Nothing))
            items.Add(New ConversionItem("IT Calorie", 1054.35026444, Nothing))

            items.Add(New ConversionItem("International Calorie", 4.1868, CType("Therm US", Unit)))
            items.Add(New ConversionItem("Thermochemical Calorie", 4.184, CType("Therm US", Unit)))
            items.Add(New ConversionItem("Thermochemical Calorie", 4.1868, CType("Therm US", Unit)))
            items.Add(New ConversionItem("Thermochemical Calorie", 4.184, CType("Kilojoule (10³J)", Unit)))
            ' 4184 is 1000 times the 4.184 calorie factor used by several entries around it.
            items.Add(New ConversionItem("Nutritional Calorie", 4184, CType("Therm US", Unit)))
            items.Add(New ConversionItem("Gram Calorie", 4.1868, CType("Therm US", Unit)))
            items.Add(New ConversionItem("Gram Calorie", 4.19, CType("Therm US", Unit)))
            items.Add(New ConversionItem("Light Gram Calorie", 4.184, CType("Therm US", Unit)))
            items.Add(New ConversionItem("Calorie", 4.184, CType("Therm US", Unit)))
            items.Add(New ConversionItem("Gram Calorie", 4184, CType("Therm US", Unit)))

            items.Add(New ConversionItem("Millibar Cubic Meter", 100, CType("CFM", Unit)))
            ' The milli- entries are the liter entries divided by 1000: 101.325 / 1000 = 0.101325
            ' here, and Bar Milliliter's 0.1 is Bar Liter's 100 / 1000.
            items.Add(New ConversionItem("Milliliter Atmosphere", 0.101325, CType("CFM", Unit)))

            'therm
            items.Add(New ConversionItem("Therm EEC", 105505585.257, CType("US Therm", Unit)))
            items.Add(New ConversionItem("Bar Liter", 100, CType("Joule", Unit)))

            'to joule
            items.Add(New ConversionItem("Bar Milliliter", 0.1, CType("Joule", Unit)))

            items.Add(New ConversionItem("Foot Poundal", 0.0421401100938, CType("Newton Meter².Kilogram.s⥄", Unit)))
            ' 0.0421401100938 / 12 = 0.00351167584115, the inch poundal taken from the foot
            ' poundal above it.
            items.Add(New ConversionItem("Inch Poundal", 0.00351167584115, CType("Newton Meter².Kilogram.s⥄", Unit)))
            items.Add(New ConversionItem("Joule", 1, CType("Therm US", Unit)))

            'Atmosphere liters
            items.Add(New ConversionItem("Liter Atmosphere", 101.325, CType("Joule", Unit)))

            items.Add(New ConversionItem("Therm US", 105480400, Nothing))
            items.Add(New ConversionItem("Joule per second", 4186800.0, Nothing))
            items.Add(New ConversionItem("BTU (International)", 1055.05585262, Nothing))
            ' A milligram is 1E-9 of a metric ton, so Ton TNT's 4.184E+9 × 1E-9 gives this 4.184.
            items.Add(New ConversionItem("mg TNT", 4.184, Nothing))
            items.Add(New ConversionItem("Calorie", 4.184, CType("Joule", Unit)))

            ' The table has to be stored before the next lines run, because the registry call
            ' works on what GetConversions returns rather than on the local list.
            SetConversions(items)


            'set the first unit as standard
            Dim sl = GetConversions()

            ' The standard unit is named by a literal string, and GetConversionInfo looks up the
            ' same literal, so renaming the Joule entry means changing both places.
            ConversionRegistry.SetStandardUnitStrings(sl, New String() {"Joule"})

        End Sub

        ''' <summary>
        ''' Passes all six arguments unchanged to the base Convert and returns its result; this
        ''' class adds no energy-specific logic.
        ''' </summary>
        Public Function Convert(ByVal host As IConversionHost, ByVal value As Object, ByVal fromUnit As Object, ByVal toUnit As Object, ByVal otherargs() As Object, ByRef hasError As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(host, value, fromUnit, toUnit, otherargs, hasError)
        End Function

        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return "Energy & Work"
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim info As New ConversionPair
            Dim details As String = "#433"

            info.SetSourceName(Me.Name)
            info.SetTargetName(details)
            ' The options are the same display names GetConvertFromList returns, copied into a new
            ' list by ToList.
            info.SetOptions(GetConvertFromList.ToList)
            ' The default item is the base unit, found by its name: several other items carry
            ' "Joule" as their unit text.
            info.SetItem(GetConversions.Find(Function(x) x.GetId() = "Joule"))

            Return info
        End Function

        ''' <summary>
        ''' Shadows hides the base member of the same name, so a call through a NumericalConversion
        ''' reference reaches the base version, while calls through IConversion or this class reach
        ''' this one; the names are rebuilt from the stored table on each call.
        ''' </summary>
        Public Shadows Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetConversions())
        End Function

        Public Shadows Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' The target list is the source list, so any unit in the table can be picked on either
            ' side.
            Return GetConvertFromList()
        End Function

        ''' <summary>
        ''' Empty: the constructor already built the table, so there is no per-host setup.
        ''' </summary>
        Public Shadows Sub Initialize(ByRef host As IConversionHost) Implements IConversion.Initialize

        End Sub

        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property

        ''' <summary>
        ''' Saving is allowed, and with BeforeSave and AfterOpen left empty nothing is added to or
        ''' read from the request around it.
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

        Public Sub BeforeSave(ByRef cr As ConversionRequest, ByVal host As IConversionHost) Implements IConversion.BeforeSave

        End Sub

        Public Sub AfterOpen(ByVal cr As ConversionRequest, ByVal host As IConversionHost) Implements IConversion.AfterOpen

        End Sub

        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            ' Returns Nothing rather than an empty array, so callers get no extra-argument list at
            ' all.
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

        End Sub

    End Class
End Namespace
