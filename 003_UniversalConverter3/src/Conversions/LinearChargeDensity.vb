' Builds the Linear Charge Density category. The constructor stores six coulomb-based units
' through SetItems, each with a factor on a scale where Coulomb per meter is 1, and Convert
' forwards to NumericalConversion.Convert. The pick-lists and the default item in
' GetConversionInfo are read back from that stored table; unlike LengthDistance, no preferred item
' is set.
Namespace Conversions
    <Serializable>
    Public NotInheritable Class LinearChargeDensity
        Inherits NumericalConversion
        Implements IConversion
        ''' <summary>
        '''Creates a new Number Conversion with a Numerical value
        ''' </summary>
        Public Sub New()
            Dim items As New List(Of ConversionItem)
            items.Add(New ConversionItem("Coulomb per meter", 1, CType("C/m", Unit)))
            ' The per-centimeter entry carries 100 because a meter holds 100 centimeters. The
            ' milli entries below are these factors times 0.001; for example, 100 × 0.001 = 0.1.
            items.Add(New ConversionItem("Coulomb per centimeter", 100, CType("C/cm", Unit)))
            ' 39.37007874 is 1 / 0.0254 (inches in a meter) cut to eight decimals.
            items.Add(New ConversionItem("Coulomb per inch", 39.37007874, CType(StringTable.LookupString(73549810), Unit)))
            items.Add(New ConversionItem("Millicoulomb per meter", 0.001, CType("mC/m", Unit)))
            items.Add(New ConversionItem("Millicoulomb per centimeter", 0.1, CType("mC/cm", Unit)))
            ' Carries more digits than 0.001 × 39.37007874, so its ratio to Coulomb per inch
            ' equals 0.001 only to about twelve significant figures.
            items.Add(New ConversionItem("Millicoulomb per inch", 0.0393700787402, CType(StringTable.LookupString(73549671), Unit)))
            ' This is the last step of construction; every member below reads this list through
            ' GetItems().
            Me.SetItems(items)
        End Sub

        ''' <summary>
        ''' Forwards all arguments unchanged to the base; because handled is ByRef, whatever the
        ''' base sets in it reaches the caller.
        ''' </summary>
        Public Overloads Function Convert(ByVal settings As IConversionHost, ByVal Value As Object, ByVal unit1 As Object, ByVal unit2 As Object, _
           ByVal args() As Object, _
           ByRef handled As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(settings, Value, unit1, unit2, args, handled)
        End Function

        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "Linear Charge Density"
            End Get
        End Property
        ''' <summary>
        ''' Picks the first item in list order whose trimmed unit text equals a looked-up symbol; if
        ''' none matches, List.Find returns the item type's default value.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim result As ConversionPair = Nothing
            Dim link As String = StringTable.LookupString(73548937)
            result.SetSourceName(Me.Name)
            result.SetTargetName(link)
            result.SetOptions(GetConvertFromList.ToList)
            result.SetItem(GetItems().Find(Function(m)
                                               Return m.GetUnit().GetText().Trim() = StringTable.LookupString(73549017)
                                           End Function))
            Return result
        End Function
        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            ' Display names are rebuilt from the stored items on each call.
            Return ConversionItem.BuildDisplayNames(GetItems())
        End Function

        ''' <summary>
        ''' Returns the same names as the from-list, so both sides offer every unit.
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
        ''' cr is ByRef but left unchanged, since no state needs adjusting before a save.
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

        ''' <summary>
        ''' Nothing is held, so nothing is released.
        ''' </summary>
        Public Sub DeInitialize(ByRef settings As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class
End Namespace
