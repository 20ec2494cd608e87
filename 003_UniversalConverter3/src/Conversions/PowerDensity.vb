Imports Universal_Converter_3.Conversions

Namespace Conversions
    ''' <summary>
    ''' Power-density units for the numeric converter. The base class does the converting; this
    ''' class supplies the table, the name and the default unit.
    ''' </summary>
    <Serializable()> Public NotInheritable Class PowerDensity
        Inherits NumericalConversion
        Implements IConversion

#Region " Constructors "

        Public Sub New()
            Dim conversion_Ratios As New List(Of ConversionItem)
            conversion_Ratios.Add(New ConversionItem("Watt per square meter", 1, "Watt"))
            conversion_Ratios.Add(New ConversionItem("British thermal unit (IT) per second square foot", 11356.5267, "foot pound-force"))
            ' The R suffix makes the literal a Double. 697.33333333333333 = 4.184 × 10^4 / 60.
            conversion_Ratios.Add(New ConversionItem("Langley per minute", 697.33333333333333R, "Erg"))
            conversion_Ratios.Add(New ConversionItem("British thermal unit (Mean) per hour per square foot", 3.15703, "Watt"))
            ' 0.29307107017222 / 0.09290304 = 3.15459075, one Btu (IT) per hour over a square foot.
            conversion_Ratios.Add(New ConversionItem("British thermal unit (IT)/(hr ft^2)", 3.15459075, "Kilocalorie IT per hour"))
            conversion_Ratios.Add(New ConversionItem("British thermal unit (Mean) per hour", 41.071, "Dyne per square centimeter"))
            conversion_Ratios.Add(New ConversionItem("Langley per minute", 4186800000, "Erg"))

            ' Stored before it is read back on the next lines, so the default lookup sees this
            ' table.
            Me.SetConversionRatios(conversion_Ratios)
            'Set Default Forced Ratio
            Dim ratios_forced As List(Of ConversionItem) = Me.GetConversionRatios()
            ' Picks the default by name. Keep this string in step with the unit name above and
            ' with the one matched in GetConversionInfo.
            ConversionRegistry.Search_And_Sort_By_Name(ratios_forced, "Watt per square meter")
        End Sub

#End Region

#Region "Interfacing"
        ''' <summary>
        ''' Converts a number from one unit to another unit
        ''' </summary>
        ''' <param name="value">Uses this parameter as the first argument in the conversion</param>
        ''' <param name="convertFrom">Converts <paramref name="value"/> from this unit</param>
        ''' <param name="convertTo">Converts <paramref name="value"/> into this unit</param>
        ''' <param name="otherArg">This is usually set to null. This can be used to pass other objects in.</param>
        ''' <returns>A number as the result of the conversion taken from the first input <paramref name="value"/></returns>
        Public Overloads Function Convert(ByVal baseObj As IConversionHost, ByVal value As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal otherArg() As Object, ByRef handled As Boolean) As ConversionResult Implements IConversion.Convert
            ' Everything is delegated to NumericalConversion, including the handled flag.
            Return MyBase.Convert(baseObj, value, convertFrom, convertTo, otherArg, handled)
        End Function

        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "Power Density"
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            'Return a plugininfo
            Dim info As New ConversionPair
            Dim author_str As String = "Jane Doe"
            info.SetSourceName(Me.Name)
            info.SetTargetName(author_str)
            info.SetOptions(Me.GetConvertFromList.ToList)
            ' Find yields the first match or Nothing. The base unit is found by its name, as its
            ' unit text is "Watt"; a rename of this unit makes the match fail silently.
            info.SetItem(Me.GetConversionRatios.Find(Function(x) (x.GetId = "Watt per square meter")))
            Return info
        End Function

        ''' <summary>
        ''' Retrieves a list of units that the conversion item can convert from (accept as input)
        ''' </summary>
        ''' <returns>An array of strings that represent the units</returns>
        ''' <remarks></remarks>
        Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(Me.GetConversionRatios)
        End Function

        ''' <summary>
        ''' Retrieves a list of units that the conversion item can convert to  (accept as input)
        ''' </summary>
        ''' <returns>An array of strings that represent the units</returns>
        ''' <remarks></remarks>
        Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' The target list is identical to the source list.
            Return Me.GetConvertFromList()
        End Function

        Public Sub Initialize(ByRef baseObj As IConversionHost) Implements IConversion.Initialize
            'Do initial stuff such as loading plugin files, etc.

        End Sub

        Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty 'nothing
            End Get
        End Property

        ''' <summary>
        ''' Saving uses the host defaults: both overrides are False and the save/open hooks change
        ''' nothing.
        ''' </summary>
        Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
            Get
                Return False
            End Get
        End Property

        Public Sub BeforeSave(ByRef conversionRequest As ConversionRequest, ByVal baseObj As IConversionHost) Implements IConversion.BeforeSave
            'do nothing.
        End Sub

        Public Sub AfterOpen(ByVal conversionRequest As ConversionRequest, ByVal baseObj As IConversionHost) Implements IConversion.AfterOpen
            'do nothing.
        End Sub

        Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing, not an empty array, so callers must test for it.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef baseObj As IConversionHost) Implements IConversion.DeInitialize
            'Do de-init stuff
        End Sub

#End Region


    End Class

End Namespace
