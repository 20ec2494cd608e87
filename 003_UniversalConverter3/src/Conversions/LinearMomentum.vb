' Builds the Linear Momentum category. The constructor stores five momentum units through
' SetItems, each with a factor on a scale where Newton seconds is 1, and Convert passes its
' arguments unchanged to NumericalConversion.Convert. The pick-lists come from the stored items.
' GetConversionInfo chooses its default item as the first one whose trimmed unit text equals a
' looked-up symbol. All other members return fixed values or do nothing.
Namespace Conversions
    <Serializable>
    Public NotInheritable Class LinearMomentum
        Inherits NumericalConversion
        Implements IConversion
        ''' <summary>
        '''Creates a new Number Conversion with a Numerical value
        ''' </summary>
        Public Sub New()
            Dim items As New List(Of ConversionItem)
            'N·s
            items.Add(New ConversionItem("Newton seconds", 1, CType("N.s", Unit)))
            ' One dyne second is 1E-5 newton seconds, hence 0.00001 on this scale.
            items.Add(New ConversionItem("Dyne seconds", 0.00001, CType("dyn.s", Unit)))
            'lbm·in/s
            items.Add(New ConversionItem("Pound inches per second", 0.011521246198, CType(StringTable.LookupString(73548679), Unit)))
            'lbm·ft/s
            items.Add(New ConversionItem("Pound feet per second", 0.138254954376, CType(StringTable.LookupString(73548715), Unit)))
            'slug·ft/s
            items.Add(New ConversionItem("Slug feet per second", 4.44822161526, CType(StringTable.LookupString(73548774), Unit)))
            ' The pound-foot factor 0.138254954376 is exactly 12 times the pound-inch factor
            ' 0.011521246198, and the slug-foot factor 4.44822161526 is about 32.17 times the
            ' pound-foot one.
            Me.SetItems(items)
        End Sub

        ''' <summary>
        ''' Forwards everything to NumericalConversion.Convert; handled is ByRef, so the base's
        ''' setting of it reaches the caller.
        ''' </summary>
        Public Overloads Function Convert(ByVal settings As IConversionHost, ByVal Value As Object, ByVal unit1 As Object, ByVal unit2 As Object, _
           ByVal args() As Object, _
           ByRef handled As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(settings, Value, unit1, unit2, args, handled)
        End Function

        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "Linear Momentum"
            End Get
        End Property
        ''' <summary>
        ''' List.Find stops at the first item whose trimmed unit text equals the looked-up symbol,
        ''' and returns the item type's default when none does.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim result As ConversionPair = Nothing
            Dim link As String = StringTable.LookupString(73548555)
            result.SetSourceName(Me.Name)
            result.SetTargetName(link)
            result.SetOptions(GetConvertFromList.ToList)
            result.SetItem(GetItems().Find(Function(m)
                                               Return m.GetUnit().GetText().Trim() = StringTable.LookupString(73547872)
                                           End Function))
            Return result
        End Function
        ''' <summary>
        ''' Display names are rebuilt from the stored items on every call.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetItems())
        End Function

        ''' <summary>
        ''' Returns the same names as the from-list, so any unit can be chosen on either side.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function

        Public Sub Initialize(ByRef settings As IConversionHost) Implements IConversion.Initialize

        End Sub
        Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
            Get
                'Implements IConversion.GetExtraInfo
                Return String.Empty
            End Get
        End Property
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
        ''' cr is passed ByRef but not changed.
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
        ''' Returns Nothing rather than an empty array.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            'Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef settings As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class
End Namespace
