' Builds the Luminous Intensity category. The constructor stores eleven units through SetItems,
' each with a factor on a scale where Candela is 1; several of them carry both that factor and the
' cd symbol. Convert forwards unchanged to NumericalConversion.Convert. Both pick-lists come from
' the stored items. GetConversionInfo picks its default as the first item, in list order, whose
' trimmed unit text equals a looked-up symbol.
Namespace Conversions
    <Serializable>
    Public NotInheritable Class LuminousIntensity
        Inherits NumericalConversion
        Implements IConversion
        ''' <summary>
        '''Creates a new Number Conversion with a Numerical value
        ''' </summary>
        Public Sub New()
            Dim items As New List(Of ConversionItem)
            ' Candela, New Candle, Bougie and Lumen per Steradian all carry 1 with the symbol cd,
            ' so they stand in ratio 1 to one another.
            items.Add(New ConversionItem("Candela", 1, CType("cd", Unit)))
            items.Add(New ConversionItem("New Candle", 1, CType("cd", Unit)))
            ' 1.0416666666666667 is 25 / 24, and this item also takes the cd symbol.
            items.Add(New ConversionItem("International Candle", 1.0416666666666667, CType("cd", Unit)))
            items.Add(New ConversionItem("Hefner Candela", 0.903))
            items.Add(New ConversionItem("Bougie", 1, CType("cd", Unit)))
            items.Add(New ConversionItem("Carcel", 10))
            items.Add(New ConversionItem("Gefle", 0.9))
            items.Add(New ConversionItem("Vernon", 9.610000003))
            ' Lumen per square meter passes no symbol while Candela per square meter passes cd/m2;
            ' both carry 1.
            items.Add(New ConversionItem("Lumen per square meter", 1))
            items.Add(New ConversionItem("Candela per square meter", 1, CType("cd/m2", Unit)))
            items.Add(New ConversionItem("Lumen per Steradian", 1, CType("cd", Unit)))
            ' Every member below reads this list through GetItems(); no preferred item is set.
            Me.SetItems(items)
        End Sub

        ''' <summary>
        ''' Hands all arguments unchanged to the base; handled is ByRef, so the base's answer
        ''' reaches the caller.
        ''' </summary>
        Public Overloads Function Convert(ByVal settings As IConversionHost, ByVal Value As Object, ByVal unit1 As Object, ByVal unit2 As Object, _
           ByVal args() As Object, _
           ByRef handled As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(settings, Value, unit1, unit2, args, handled)
        End Function

        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "Luminous Intensity"
            End Get
        End Property
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim result As ConversionPair = Nothing
            Dim link As String = StringTable.LookupString(73645430)
            result.SetSourceName(Me.Name)
            result.SetTargetName(link)
            result.SetOptions(GetConvertFromList.ToList)
            ' When several items match, Find returns the earliest. The items cast from "cd" come
            ' in the order Candela, New Candle, International Candle, Bougie and Lumen per
            ' Steradian.
            result.SetItem(GetItems().Find(Function(m)
                                               Return m.GetUnit().GetText().Trim() = StringTable.LookupString(73644635)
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
        ''' Returns the same list as the from-side, so every unit is offered in both directions.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function

        ''' <summary>
        ''' Nothing to set up, because the table is complete after construction.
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
        ''' Returns True; with both overrides False and empty save and open hooks, this category
        ''' adds nothing of its own.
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
        ''' Returns Nothing rather than an empty array.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            'Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        ''' <summary>
        ''' Nothing is held, so nothing is released.
        ''' </summary>
        Public Sub DeInitialize(ByRef settings As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class
End Namespace
