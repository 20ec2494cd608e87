' Builds the Linear Current Density category. The constructor stores eight units through SetItems,
' each with a factor on a scale where Ampere per Meter is 1, and Convert passes its arguments
' unchanged to NumericalConversion.Convert. Both pick-lists are built from the stored items.
' GetConversionInfo picks its default item by matching trimmed unit text against a looked-up
' symbol.
Namespace Conversions
    <Serializable>
    Public NotInheritable Class LinearCurrentDensity
        Inherits NumericalConversion
        Implements IConversion
        ''' <summary>
        '''Creates a new Number Conversion with a Numerical value
        ''' </summary>
        Public Sub New()
            Dim items As New List(Of ConversionItem)
            'amp/meter
            items.Add(New ConversionItem("Ampere per Meter", 1, CType("A/m", Unit)))
            ' 100 and 39.37007874015748 are the centimeters and the inches in a meter; the second
            ' is 1 / 0.0254 at full Double precision.
            items.Add(New ConversionItem("Ampere per Centimeter", 100, CType("A/cm", Unit)))
            items.Add(New ConversionItem("Ampere per Inch", 39.37007874015748, CType("A/in", Unit)))
            ' The milliampere entries are the ampere ones times 0.001; for example,
            ' 39.37007874015748 × 0.001 = 0.03937007874015748 for mA/in.
            items.Add(New ConversionItem("Milliampere per Centimeter", 0.1, CType("mA/cm", Unit)))
            items.Add(New ConversionItem("Milliampere per Meter", 0.001, CType("mA/m", Unit)))
            items.Add(New ConversionItem("Milliampere per Inch", 0.03937007874015748, CType("mA/in", Unit)))
            ' 0.7957747154594767 is 10 / (4 × π), the ampere-turns in one gilbert.
            items.Add(New ConversionItem("Gilbert per Meter", 0.7957747154594767, CType("G/m", Unit)))
            ' Carries 1, like Ampere per Meter, so the two stand in ratio 1 on this scale.
            items.Add(New ConversionItem("Amp-Turn per Meter", 1, CType("At/m", Unit)))
            ' Every member below reads this stored list through GetItems(); no preferred item is
            ' set here.
            Me.SetItems(items)
        End Sub

        ''' <summary>
        ''' Forwards all arguments unchanged to the base; the ByRef handled flag carries the base's
        ''' answer back to the caller.
        ''' </summary>
        Public Overloads Function Convert(ByVal settings As IConversionHost, ByVal Value As Object, ByVal unit1 As Object, ByVal unit2 As Object, _
           ByVal args() As Object, _
           ByRef handled As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(settings, Value, unit1, unit2, args, handled)
        End Function

        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "Linear Current Density"
            End Get
        End Property
        ''' <summary>
        ''' Matches on the same string-table key, 73548292, that MagneticFieldStrength uses, so both
        ''' categories look for the same default symbol. Find returns the first match in list order,
        ''' or the item type's default if none matches.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim result As ConversionPair = Nothing
            Dim link As String = StringTable.LookupString(73549066)
            result.SetSourceName(Me.Name)
            result.SetTargetName(link)
            result.SetOptions(GetConvertFromList.ToList)
            result.SetItem(GetItems().Find(Function(m)
                                               Return m.GetUnit().GetText().Trim() = StringTable.LookupString(73548292)
                                           End Function))
            Return result
        End Function
        ''' <summary>
        ''' Display names are rebuilt from the items on each call.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetItems())
        End Function

        ''' <summary>
        ''' Returns the same list as the from-side, so every unit is offered in both directions.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function

        ''' <summary>
        ''' Nothing to set up, because the constructor has already stored the table.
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
        ''' Returns True; with the override flags False and BeforeSave and AfterOpen empty, this
        ''' category adds nothing of its own to save or open.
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
        ''' Returns Nothing, not an empty array.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            'Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef settings As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class
End Namespace
