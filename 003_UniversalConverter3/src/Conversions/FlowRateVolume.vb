' Builds the fixed table of volumetric flow-rate units and serves it through the same IConversion
' members as the other numerical conversions. The constructor fills ConversionItem entries of
' name, factor and unit text, then stores them with SetConversions. It reads them back so
' ConversionRegistry can mark "Cubic Meter per Second" as standard and four barrel and gallon
' rates as common units. The option lists and the default item in GetConversionInfo come from that
' stored table, and Convert hands requests unchanged to the NumericalConversion base.
Imports Universal_Converter_3.Conversions
Namespace Conversions

    <Serializable>
    Public NotInheritable Class FlowRateVolume : Inherits Conversions.NumericalConversion : Implements IConversion

        Public Sub New()
            ' Entries reach SetConversions in the order of the Add calls below.
            Dim items As New List(Of ConversionItem)

            items.Add(New ConversionItem("Cubic Meter per Second", 1, CType("m³.s⥄", Unit)))
            ' The per-minute and per-hour factors are the per-second one divided by 60 and 3600: 1
            ' / 60 = 0.0166… and 1 / 3600 = 0.000277…; the gallon, barrel, cubic-foot and
            ' cubic-inch families below follow the same pattern.
            items.Add(New ConversionItem("Cubic Meter per Minute", 0.016666666666666666, CType("m³.s⥄", Unit)))
            items.Add(New ConversionItem("Cubic Meter per Hour", 0.0002777777777777778, CType("m³.s⥄", Unit)))
            ' 0.001 is the number of cubic meters in one litre.
            items.Add(New ConversionItem("Litre per Second", 0.001, CType("L.s⥄", Unit)))
            ' 0.3048³ = 0.028316846592, the cubic meters in a cubic foot; the minute and hour
            ' entries further down divide it by 60 and 3600.
            items.Add(New ConversionItem("Cubic Foot per Second", 0.028316846592, CType("m³.s⥄", Unit)))

            items.Add(New ConversionItem("US Gallon per Second", 0.003785411784, CType("m³.s⥄", Unit)))
            ' 0.003785411784 / 60 = 6.30901964E-05, the per-second gallon factor spread over a
            ' minute.
            items.Add(New ConversionItem("US Gallon per Minute", 6.30901964E-05, CType("m³.s⥄", Unit)))
            items.Add(New ConversionItem("US Gallon per Hour", 1.0515032733333334E-06, CType("m³.s⥄", Unit)))

            ' 42 × 0.003785411784 = 0.158987294928, which is 42 of the US gallon factor.
            items.Add(New ConversionItem("US Barrel per Second", 0.158987294928, CType("m³.s⥄", Unit)))
            items.Add(New ConversionItem("US Barrel per Minute", 0.0026497882488000003, CType("m³.s⥄", Unit)))
            items.Add(New ConversionItem("US Barrel per Hour", 4.4163137480000004E-05, CType("m³.s⥄", Unit)))

            items.Add(New ConversionItem("UK Gallon per Second", 0.00454609, CType("m³.s⥄", Unit)))
            items.Add(New ConversionItem("UK Gallon per Minute", 7.576816666666667E-05, CType("m³.s⥄", Unit)))
            items.Add(New ConversionItem("UK Gallon per Hour", 1.2628027777777779E-06, CType("m³.s⥄", Unit)))
            items.Add(New ConversionItem("US Gallon per Minute", 6.30902E-5, CType("m³.s⥄", Unit)))
            ' 0.00454609 / 160 = 2.84130625E-05, one UK gallon factor split into 160 parts.
            items.Add(New ConversionItem("UK Ounce per Second", 2.84130625E-05, CType("m³.s⥄", Unit)))

            items.Add(New ConversionItem("Cubic Foot per Minute", 0.0004719474432, CType("m³.s⥄", Unit)))
            items.Add(New ConversionItem("Cubic Foot per Hour", 7.86579072E-06, CType("m³.s⥄", Unit)))
            ' 0.0254³ = 1.6387064E-05, the cubic meters in a cubic inch.
            items.Add(New ConversionItem("Cubic Inch per Second", 1.6387064E-05, CType("m³.s⥄", Unit)))
            items.Add(New ConversionItem("US Gallon per Second", 0.00454609, CType("m³.s⥄", Unit)))

            items.Add(New ConversionItem("US Gallon per Hour", 1.0515032733333334E-06, CType("litre/sec", Unit)))
            items.Add(New ConversionItem("Cubic Inch per Minute", 2.7311773333333333E-07, CType("m³.s⥄", Unit)))
            items.Add(New ConversionItem("Cubic Inch per Hour", 4.551962222222222E-09, CType("m³.s⥄", Unit)))

            ' 36 × 0.00454609 = 0.16365924, which is 36 of the UK gallon factor; the minute and
            ' hour entries divide it by 60 and 3600.
            items.Add(New ConversionItem("Imperial Barrel per Second", 0.16365924, CType("m³.s⥄", Unit)))
            items.Add(New ConversionItem("Imperial Gallon per Hour", 1.2628027777777779E-06, CType("litre/minute", Unit)))
            items.Add(New ConversionItem("Imperial Barrel per Minute", 0.0027276540000000004, CType("m³.s⥄", Unit)))
            ' 0.003785411784 / 86400 ≈ 4.3813E-08, the per-second gallon factor spread over a day
            ' of 86400 seconds.
            items.Add(New ConversionItem("US Gallon per Day", 4.381263638888889E-08, CType("litre/hour", Unit)))
            items.Add(New ConversionItem("Imperial Barrel per Hour", 4.5460900000000004E-05, CType("m³.s⥄", Unit)))
            items.Add(New ConversionItem("US Gallon per Day", 4.381263638888889E-08, CType("0.342635214", Unit)))

            'gallon
            items.Add(New ConversionItem("US Gallon per Second", 0.003785411784, CType("litre/sec", Unit)))
            items.Add(New ConversionItem("US Gallon per Minute", 6.30901964E-05, CType("litre/sec", Unit)))

            'fluid ounces
            items.Add(New ConversionItem("US FL Ounce per Second", 2.95735295625E-05, CType("Cubic Meter per Second", Unit)))
            ' The US fluid ounce factor above is 0.003785411784 / 128 = 2.95735295625E-05, and
            ' this minute figure is that value divided by 60.
            items.Add(New ConversionItem("US FL Ounce per Minute", 4.92892159375E-07, CType("Cubic Meter per Second", Unit)))
            items.Add(New ConversionItem("Imperial FL Ounce per Day", 3.288548900462963E-10, CType("59.19 m³.s⥄", Unit)))
            items.Add(New ConversionItem("Imperial FL Ounce per Minute", 4.7355104166666667E-07, CType("m³.s⥄", Unit)))
            items.Add(New ConversionItem("Imperial FL Ounce per Hour", 7.892517361111111E-09, CType("m³.s⥄", Unit)))
            ' The per-day figure is the UK ounce per second factor 2.84130625E-05 divided by
            ' 86400.
            items.Add(New ConversionItem("Imperial FL Ounce per Day", 3.288548900462963E-10, CType("m³.s⥄", Unit)))
            items.Add(New ConversionItem("US FL Ounce per Day", 3.422862217881945E-10, CType("0.342635214 m³.s⥄", Unit)))
            items.Add(New ConversionItem("Imperial FL Ounce per Minute", 4.7355104166666667E-07, CType("UK FL Ounce per Second", Unit)))
            items.Add(New ConversionItem("Imperial FL Ounce per Hour", 7.892517361111111E-09, CType("28.3", Unit)))

            'miscellaneous
            items.Add(New ConversionItem("Dessert Spoon per Second", 4.551962222222222E-9, CType("Cubic Meter per Second", Unit)))
            items.Add(New ConversionItem("Dessert Spoon per Minute", 2.7311773333333333E-7, CType("m³.s⥄", Unit)))
            items.Add(New ConversionItem("Dessert Spoon per Hour", 1.6387064E-5, CType("m³.s⥄", Unit)))
            items.Add(New ConversionItem("Dessert Spoon per Day", 0.000613519, CType("Cubic Meter per Second", Unit)))

            items.Add(New ConversionItem("Barrel per Second", 1.0225316666666667E-5, CType("Litre per Second", Unit)))
            items.Add(New ConversionItem("Gallon per Second", 1.7042194444444443E-7, CType("Litre per Second", Unit)))
            items.Add(New ConversionItem("Gallon per Second", 7.100914351851852E-9, CType("Cubic Meter per Second", Unit)))

            items.Add(New ConversionItem("US Gallon per Second", 0.001352578, CType("litre/sec", Unit)))
            items.Add(New ConversionItem("Normal Cubic Meter", 2.2542966666666667E-5, CType("Litre per Second", Unit)))
            items.Add(New ConversionItem("US Gallon per Hour", 3.757161111111111E-7, CType("litre/sec", Unit)))
            ' This is the same factor as UK Gallon per Second above, 0.00454609.
            items.Add(New ConversionItem("Imperial Gallon per Second", 0.00454609, CType("Litre per Second", Unit)))

            ' This call must come before GetConversions below, since the registry works on the
            ' stored table and not on the local list.
            SetConversions(items)


            'set the standard unit and the common units
            Dim sl = GetConversions()
            Dim standardUnits As String() = New String() {"Cubic Meter per Second"}
            ' Each string here is spelled exactly as an entry name above.
            Dim commonUnits As String() = New String() {"US Barrel per Second", "US Barrel per Minute", "US Barrel per Hour", "UK Gallon per Second"}

            ' One call marks both groups; the standard string is also the literal
            ' GetConversionInfo searches for, so a rename has to change both.
            ConversionRegistry.SetStandardAndCommonUnitStrings(sl, standardUnits, commonUnits)

        End Sub

        Public Function Convert(ByVal host As IConversionHost, ByVal value As Object, ByVal fromUnit As Object, ByVal toUnit As Object, ByVal otherargs() As Object, ByRef hasError As Boolean) As ConversionResult Implements IConversion.Convert
            ' Forwards all six arguments unchanged and returns the base result.
            Return MyBase.Convert(host, value, fromUnit, toUnit, otherargs, hasError)
        End Function

        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return "Flow Rate Volume"
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim info As New ConversionPair
            ' Joins four tokens with single spaces, giving "#408 #412 #413 #414" as the target
            ' name.
            Dim details As String = "#408" & " " & "#412" & " " & "#413" & " " & "#414"

            info.SetSourceName(Me.Name)
            info.SetTargetName(details)
            ' The options are the display names from GetConvertFromList, copied into a new list.
            info.SetOptions(GetConvertFromList.ToList)
            ' The default item is the base unit, found by its name: other items carry
            ' "Cubic Meter per Second" as their unit text.
            info.SetItem(GetConversions.Find(Function(x) x.GetId() = "Cubic Meter per Second"))

            Return info
        End Function

        ''' <summary>
        ''' Shadows hides the base member, so calls through a NumericalConversion reference reach
        ''' the base version, while calls through IConversion reach this one; the names are rebuilt
        ''' from the stored table each time.
        ''' </summary>
        Public Shadows Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetConversions())
        End Function

        Public Shadows Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' Both lists are the same, so any unit can be chosen on either side.
            Return GetConvertFromList()
        End Function

        ''' <summary>
        ''' Empty, as the constructor already built the state.
        ''' </summary>
        Public Shadows Sub Initialize(ByRef host As IConversionHost) Implements IConversion.Initialize

        End Sub

        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property

        ''' <summary>
        ''' Saving is allowed; BeforeSave and AfterOpen below leave the request untouched.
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
            ' No extra arguments are defined: this returns Nothing, not an empty array.
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

        End Sub

    End Class
End Namespace
