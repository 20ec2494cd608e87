' Builds the Length or Distance category. The constructor fills a list of named units, each with a
' factor on a scale where Meters is 1 and most with a Unit cast from a literal symbol or a
' string-table lookup. It stores the list through SetItems and then marks Meters as preferred.
' Every later member reads that stored table back through GetItems, so the pick-lists and the
' default item chosen in GetConversionInfo follow whatever the constructor stored. Conversion is
' passed unchanged to NumericalConversion.Convert, and the remaining IConversion members return
' fixed values or do nothing.
Namespace Conversions
    <Serializable>
    Public NotInheritable Class LengthDistance
        Inherits NumericalConversion
        Implements IConversion
        ''' <summary>
        '''Creates a new Number Conversion with a Numerical value
        ''' </summary>
        Public Sub New()
            ' Items are collected in a local List and handed over in one SetItems call, so the
            ' order of the Add calls below is the order the table is handed over in.
            Dim items As New List(Of ConversionItem)
            ' Meters carries 1 and sets the scale that every other factor is read on; for example,
            ' Feet 0.3048 and Inches 0.0254 stand in the ratio 0.3048 / 0.0254 = 12.
            items.Add(New ConversionItem("Meters", 1, CType("m", Unit)))
            items.Add(New ConversionItem("Micrometers", 0.000001, CType("mcm", Unit)))
            ' The three parsec entries share the mantissa 3.085677581 and step by E+03, so each is
            ' 1000 times the one before it.
            items.Add(New ConversionItem("Parsecs", 3.085677581E+16, CType("pc", Unit)))
            items.Add(New ConversionItem("Kiloparsecs", 3.085677581E+19, CType("kpc", Unit)))
            items.Add(New ConversionItem("Megaparsecs", 3.085677581E+22, CType("Mpc", Unit)))
            ' Names and symbols written as StringTable.LookupString(n) are fetched from the string
            ' table each time the constructor runs; n is only the lookup key.
            items.Add(New ConversionItem("Light Years", 9.460730473E+15, CType(StringTable.LookupString(73566926), Unit)))
            items.Add(New ConversionItem("Astronomical Units", 149597870700.0#, CType(StringTable.LookupString(73567518), Unit)))
            items.Add(New ConversionItem("Terrestrial Miles", 4828.032, CType("mi.t", Unit)))
            items.Add(New ConversionItem("Terrestrial Yards", 5559.552, CType("yd.t", Unit)))
            items.Add(New ConversionItem("Terrestrial Feet", 5556, CType("yd.t", Unit)))
            items.Add(New ConversionItem("International Miles", 4828.041656083, CType(StringTable.LookupString(73551018), Unit)))
            items.Add(New ConversionItem("UK Nautical Miles", 1853.184, CType("mi.u", Unit)))
            items.Add(New ConversionItem("UK Yards", 1853.184, CType("yd.u", Unit)))
            items.Add(New ConversionItem("UK Feet", 1852, CType("yd.u", Unit)))
            items.Add(New ConversionItem("International Miles (France)", 1609.347218694, CType("mi.u", Unit)))
            items.Add(New ConversionItem("International Miles (NASA Rover)", 1609.347218694, CType("mi.u", Unit)))
            items.Add(New ConversionItem("Legal Miles", 1479.804, CType("mi.u", Unit)))
            ' U.S. Yards and the later Yards entry both carry 0.9144, so their ratio is exactly 1.
            items.Add(New ConversionItem("U.S. Yards", 0.9144, CType("yd.i", Unit)))
            ' These two entries share one looked-up symbol but differ in factor (201.168 against
            ' 201.168402337), so the symbol by itself does not single out an item.
            items.Add(New ConversionItem(StringTable.LookupString(73550972), 201.168, CType(StringTable.LookupString(73551234), Unit)))
            items.Add(New ConversionItem(StringTable.LookupString(73551253), 201.168402337, CType(StringTable.LookupString(73551234), Unit)))
            items.Add(New ConversionItem("U.S. Surveyor's Chains", 20.1168, CType(StringTable.LookupString(73551283), Unit)))
            items.Add(New ConversionItem("Gunter's Chains", 20.116840234, CType(StringTable.LookupString(73551283), Unit)))
            ' Built with the two-argument constructor: a name and a factor, with no symbol passed;
            ' several later entries are built the same way.
            items.Add(New ConversionItem("U.S. Shackles (U.S. Surveying Feet)", 6.096))
            items.Add(New ConversionItem("U.S. Rods", 5.0292, CType(StringTable.LookupString(73551338), Unit)))
            items.Add(New ConversionItem(StringTable.LookupString(73551356), 5.029210058, CType(StringTable.LookupString(73551338), Unit)))
            items.Add(New ConversionItem("U.S. Links", 5.0292))
            items.Add(New ConversionItem(StringTable.LookupString(73551134), 5.0292))
            items.Add(New ConversionItem("Fathoms", 1.8288, CType(StringTable.LookupString(73551158), Unit)))
            items.Add(New ConversionItem(StringTable.LookupString(73551162), 1.828803658, CType(StringTable.LookupString(73551158), Unit)))
            items.Add(New ConversionItem("Shaftments", 1.143, CType(StringTable.LookupString(73551205), Unit)))
            items.Add(New ConversionItem("Yards", 0.9144, CType(StringTable.LookupString(73551219), Unit)))
            ' Feet and the next entry share a symbol key and differ only from the seventh decimal
            ' on (0.3048 against 0.30480061).
            items.Add(New ConversionItem("Feet", 0.3048, CType(StringTable.LookupString(73550472), Unit)))
            items.Add(New ConversionItem(StringTable.LookupString(73550482), 0.30480061, CType(StringTable.LookupString(73550472), Unit)))
            items.Add(New ConversionItem("Links", 0.201168, CType(StringTable.LookupString(73550524), Unit)))
            items.Add(New ConversionItem(StringTable.LookupString(73550534), 0.201168402, CType(StringTable.LookupString(73550524), Unit)))
            items.Add(New ConversionItem("Cubits", 0.4572, CType(StringTable.LookupString(73550574), Unit)))
            items.Add(New ConversionItem("Hands", 0.1016))
            items.Add(New ConversionItem("Spans", 0.2286, CType(StringTable.LookupString(73550353), Unit)))
            items.Add(New ConversionItem(StringTable.LookupString(73550373), 0.1143, CType(StringTable.LookupString(73550386), Unit)))
            items.Add(New ConversionItem(StringTable.LookupString(73550400), 0.05715, CType(StringTable.LookupString(73550419), Unit)))
            items.Add(New ConversionItem("Inches", 0.0254, CType(StringTable.LookupString(73550442), Unit)))
            items.Add(New ConversionItem(StringTable.LookupString(73550460), 0.025400051, CType(StringTable.LookupString(73550442), Unit)))
            ' 0.008466666666666667 is 0.0254 / 3, a third of the Inches factor.
            items.Add(New ConversionItem(StringTable.LookupString(73550731), 0.008466666666666667))
            items.Add(New ConversionItem("Micro-inches", 0.0000000254))
            items.Add(New ConversionItem("Angstroms", 0.0000000254, CType(StringTable.LookupString(73550782), Unit)))
            items.Add(New ConversionItem("Stoney (Natural Unit of Length)", 0.0000000001, CType(StringTable.LookupString(73539548), Unit)))
            items.Add(New ConversionItem("Siegbahn Units of Length (X Units)", 0.0000000000529177249, CType("xu.Siegbahn", Unit)))
            items.Add(New ConversionItem("Femtometers (Fermi)", 1.00208E-13, CType("Fm", Unit)))
            items.Add(New ConversionItem("Femtometers", 0.000000000000001, CType(StringTable.LookupString(73550611), Unit)))
            items.Add(New ConversionItem("Smoot Units of Length", 58.5216))
            ' 0.004233333333333334 is 0.0254 / 6 and the next factor, 0.00035277777777777776, is
            ' 0.0254 / 72, so this entry is 12 times the next one.
            items.Add(New ConversionItem("Computer Points", 0.004233333333333334))
            items.Add(New ConversionItem("Twentieths of a Computer Point (Twips)", 0.00035277777777777776))
            items.Add(New ConversionItem("Typography Points (Didot Points)", 0.000017639))
            items.Add(New ConversionItem("English Typogrpahic Points (Fournier Points)", 0.5937777777777777))
            ' Computer Picas and French Picas share 1.7813333333333334, which is three times the
            ' 0.5937777777777777 factor above.
            items.Add(New ConversionItem("Computer Picas", 1.7813333333333334))
            items.Add(New ConversionItem("French Picas", 1.7813333333333334, CType(StringTable.LookupString(73550685), Unit)))
            items.Add(New ConversionItem("Leads", 0.000254, CType(StringTable.LookupString(73550711), Unit)))
            items.Add(New ConversionItem("Ems and Twips in TeX (TeX Typesetting System)", 2.11836))
            items.Add(New ConversionItem("Nonpareils", 0.7112))
            items.Add(New ConversionItem("Metrics Points", 35.47872))
            ' Ciceros and Grids share 2.505456, which is three times the Schmitz factor 0.835152.
            items.Add(New ConversionItem("Ciceros", 2.505456))
            items.Add(New ConversionItem("Grids (Traditional Dutch Units)", 2.505456))
            items.Add(New ConversionItem("Schmitz", 0.835152))
            items.Add(New ConversionItem("Units X (Units X)", 0.462788, CType(StringTable.LookupString(73550574), Unit)))
            items.Add(New ConversionItem(StringTable.LookupString(73549830), 3.2004))
            items.Add(New ConversionItem(StringTable.LookupString(73549846), 2.7432))
            items.Add(New ConversionItem(StringTable.LookupString(73549849), 0.5334))
            items.Add(New ConversionItem(StringTable.LookupString(73549866), 0.0762))
            items.Add(New ConversionItem(StringTable.LookupString(73549892), 0.01905))
            items.Add(New ConversionItem("Planck Lengths", 1.61605E-35))
            items.Add(New ConversionItem("Classical Electron Radii (Quantum Physics)", 2.8179403267E-15))
            items.Add(New ConversionItem("Bohr Radii (Smallest Lengths)", 0.0000000000529177249, CType("b", Unit)))
            items.Add(New ConversionItem("Earth's Average Radii", 6378160.0#))
            items.Add(New ConversionItem("Earth's Polar Radii", 6356777.0#))
            ' This entry keeps the rounded 149600000000, while Astronomical Units above has
            ' 149597870700, so the two differ by 2129300 m per unit.
            items.Add(New ConversionItem("Astronomical Units of Length", 149600000000.0#))
            items.Add(New ConversionItem("Solar Radii", 695500000.0#, CType("R.sun", Unit)))
            ' SetItems hands the finished list to NumericalConversion; SetPreferred and every
            ' member below read it back through GetItems().
            Me.SetItems(items)
            ' Runs after SetItems so that GetItems() returns the list just built; the preferred
            ' name is the same text as the first entry's name.
            ConversionRegistry.SetPreferred(GetItems(), New String() {"Meters"})
        End Sub
        ''' <summary>
        ''' Passes every argument unchanged to NumericalConversion.Convert. Because handled is
        ''' ByRef, whatever the base writes to it reaches the caller. Overloads keeps the base's
        ''' other Convert signatures visible.
        ''' </summary>
        Public Overloads Function Convert(ByVal settings As IConversionHost, ByVal Value As Object, ByVal unit1 As Object, ByVal unit2 As Object, _
          ByVal args() As Object, _
          ByRef handled As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(settings, Value, unit1, unit2, args, handled)
        End Function
        ''' <summary>
        ''' Also serves as the source name in GetConversionInfo.
        ''' </summary>
        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                'Implements IConversion.Name
                Return "Length or Distance"
            End Get
        End Property
        ''' <summary>
        ''' Assembles a ConversionPair from Name, a looked-up target label, the full from-list as
        ''' options, and the item whose trimmed unit text equals a looked-up symbol. List.Find walks
        ''' the items in order and returns the first match, so where several items share that symbol
        ''' the earliest wins; with no match it returns the item type's default value.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim result As ConversionPair = Nothing
            Dim link As String = StringTable.LookupString(73550123)
            result.SetSourceName(Me.Name)
            result.SetTargetName(link)
            ' ToList copies the name array into a new List for the pair.
            result.SetOptions(GetConvertFromList.ToList)
            result.SetItem(GetItems().Find(Function(m)
                                               ' Only the item's unit text is trimmed; the
                                               ' looked-up string is compared exactly as it is
                                               ' returned.
                                               Return m.GetUnit().GetText().Trim() = StringTable.LookupString(73540397)
                                           End Function))
            Return result
        End Function
        ''' <summary>
        ''' Rebuilt from the current items on every call through ConversionItem.BuildDisplayNames.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetItems())
        End Function

        ''' <summary>
        ''' Returns the same names as the from-list, so any unit can be picked on either side.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function

        ''' <summary>
        ''' Nothing to set up here, because the table is complete once the constructor returns.
        ''' </summary>
        Public Sub Initialize(ByRef settings As IConversionHost) Implements IConversion.Initialize

        End Sub
        Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
            Get
                'Implements IConversion.GetExtraInfo
                Return String.Empty
            End Get
        End Property
        ''' <summary>
        ''' Returns True; with both Override flags False and BeforeSave and AfterOpen empty, this
        ''' category adds no work of its own around save or open.
        ''' </summary>
        Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
            Get
                'Implements IConversion.SupportsSave
                Return True
            End Get
        End Property
        Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
            Get
                'Implements IConversion.OverrideDefaultOpen
                Return False
            End Get
        End Property
        Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
            Get
                'Implements IConversion.OverrideDefaultSave
                Return False
            End Get
        End Property

        ''' <summary>
        ''' cr is passed ByRef but left untouched.
        ''' </summary>
        Public Sub BeforeSave(ByRef cr As ConversionRequest, ByVal settings As IConversionHost) Implements IConversion.BeforeSave

        End Sub

        Public Sub AfterOpen(ByVal cr As ConversionRequest, ByVal settings As IConversionHost) Implements IConversion.AfterOpen

        End Sub
        Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
            Get
                'Implements IConversion.NeedsInternet
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing rather than an empty array, so callers get no definitions and see
        ''' Nothing.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            'Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        ''' <summary>
        ''' No resources are held, so nothing is released.
        ''' </summary>
        Public Sub DeInitialize(ByRef settings As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class
End Namespace
