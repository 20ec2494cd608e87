' Builds the Luminance category. The constructor stores nineteen units through SetItems, each with
' a factor on a scale where Lux is 1, and most with a symbol. Convert hands its arguments
' unchanged to NumericalConversion.Convert. The pick-lists and GetConversionInfo's default item
' are all read back from the stored table through GetItems. The remaining IConversion members
' return fixed values or do nothing.
Namespace Conversions
    <Serializable>
    Public NotInheritable Class Luminance
        Inherits NumericalConversion
        Implements IConversion
        ''' <summary>
        '''Creates a new Number Conversion with a Numerical value
        ''' </summary>
        Public Sub New()
            Dim items As New List(Of ConversionItem)
            ' Lux carries 1 and fixes the scale, and Apostilb and one looked-up entry below also
            ' carry 1, so they stand in ratio 1 to it.
            items.Add(New ConversionItem("Lux", 1, CType("lx", Unit)))
            ' Phot, Stilb and Lambert all carry 10000, so converting among them leaves the ratio
            ' at 1.
            items.Add(New ConversionItem("Phot (Cd)", 10000, CType(StringTable.LookupString(73548219), Unit)))
            ' 10.763910417 is 1 / 0.3048², the square feet in a square meter; Footlambert below
            ' uses the same figure.
            items.Add(New ConversionItem("Footcandle", 10.763910417, CType(StringTable.LookupString(73548259), Unit)))
            items.Add(New ConversionItem("Skot (Ms)", 1550.003100006, CType(StringTable.LookupString(73548043), Unit)))
            items.Add(New ConversionItem("Nit (Cd)", 1000, CType(StringTable.LookupString(73548088), Unit)))
            items.Add(New ConversionItem("Stilb (Cd)", 10000, CType(StringTable.LookupString(73548114), Unit)))
            items.Add(New ConversionItem("Apostilb", 1, CType(StringTable.LookupString(73645703), Unit)))
            items.Add(New ConversionItem("Lambert", 10000, CType(StringTable.LookupString(73645772), Unit)))
            items.Add(New ConversionItem("Footlambert", 10.763910417, CType(StringTable.LookupString(73645581), Unit)))
            items.Add(New ConversionItem(StringTable.LookupString(73645612), 6830000.0#, CType(StringTable.LookupString(73645643), Unit)))
            items.Add(New ConversionItem(StringTable.LookupString(73645672), 1, CType(StringTable.LookupString(73645682), Unit)))
            items.Add(New ConversionItem("Lumenx1000 per square meter", 0.001, CType(StringTable.LookupString(73645963), Unit)))
            ' The lumen and candela rows are powers of ten over π: 3183.098861837907 = 10000 / π,
            ' 3.183098861837907 = 10 / π, 0.3183098861837907 = 1 / π, 3.183098861837907E-08 = 1E-7
            ' / π, and 0.0003183098861837907 = 0.001 / π.
            items.Add(New ConversionItem("Lumen per square meter", 3183.098861837907, CType(StringTable.LookupString(73645996), Unit)))
            items.Add(New ConversionItem("Candela per square meter", 3.183098861837907, CType(StringTable.LookupString(73646016), Unit)))
            items.Add(New ConversionItem("Candela per square centimeter", 3.4262591, CType(StringTable.LookupString(73646053), Unit)))
            items.Add(New ConversionItem("Candela per square inch", 0.3183098861837907, CType(StringTable.LookupString(73646078), Unit)))
            ' Passes no symbol, unlike most rows here; Candela per square foot below does the
            ' same.
            items.Add(New ConversionItem("Lumen per square foot", 0.3183098861837907))
            items.Add(New ConversionItem("Candela per square foot", 3.183098861837907E-08))
            items.Add(New ConversionItem(StringTable.LookupString(73645850), 0.0003183098861837907, CType(StringTable.LookupString(73645869), Unit)))
            ' Every member below reads this list back through GetItems(); no preferred item is
            ' set.
            Me.SetItems(items)
        End Sub

        ''' <summary>
        ''' Passes all arguments unchanged to the base, and the ByRef handled flag returns whatever
        ''' the base sets.
        ''' </summary>
        Public Overloads Function Convert(ByVal settings As IConversionHost, ByVal Value As Object, ByVal unit1 As Object, ByVal unit2 As Object, _
           ByVal args() As Object, _
           ByRef handled As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(settings, Value, unit1, unit2, args, handled)
        End Function

        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "Luminance"
            End Get
        End Property
        ''' <summary>
        ''' Find returns the first item whose trimmed unit text equals the looked-up symbol, or the
        ''' item type's default if none matches.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim result As ConversionPair = Nothing
            Dim link As String = StringTable.LookupString(73645895)
            result.SetSourceName(Me.Name)
            result.SetTargetName(link)
            result.SetOptions(GetConvertFromList.ToList)
            result.SetItem(GetItems().Find(Function(m)
                                               Return m.GetUnit().GetText().Trim() = StringTable.LookupString(73645115)
                                           End Function))
            Return result
        End Function
        ''' <summary>
        ''' Display names are rebuilt from the stored items on each call.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetItems())
        End Function

        ''' <summary>
        ''' Returns the same names as the from-list, so both sides list every unit.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function

        ''' <summary>
        ''' Nothing to prepare, because the table is built in the constructor.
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
        ''' Returns True; with both overrides False and empty BeforeSave and AfterOpen, saving needs
        ''' nothing specific to this category.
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
        ''' cr is ByRef but left unchanged.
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
        ''' Returns Nothing, not a zero-length array.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            'Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        ''' <summary>
        ''' Nothing was acquired, so nothing is released.
        ''' </summary>
        Public Sub DeInitialize(ByRef settings As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class
End Namespace
