Imports Universal_Converter_3.Conversions

Namespace Conversions
    ''' <summary>
    ''' Radioactivity units for the numeric converter. The base class performs the arithmetic on the
    ''' ratios listed here.
    ''' </summary>
    <Serializable()> Public NotInheritable Class RadiationActivity
        Inherits NumericalConversion
        Implements IConversion

#Region " Constructors "

        Public Sub New()
            Dim conversion_Ratios As New List(Of ConversionItem)
            conversion_Ratios.Add(New ConversionItem("Becquerel", 1, "Curie"))
            ' 1 Ci = 3.7 × 10^10 Bq. The R suffix keeps the literal a Double.
            conversion_Ratios.Add(New ConversionItem("Curie", 37000000000.0R, "megabecquerel"))
            ' 1 Rd = 10^6 Bq.
            conversion_Ratios.Add(New ConversionItem("Rutherford", 1000000.0R, Nothing))
            ' "Bequerel" is spelled differently from "Becquerel", so lookups for "Becquerel" never
            ' match this entry.
            conversion_Ratios.Add(New ConversionItem("Bequerel", 1, "Rutherford"))
            conversion_Ratios.Add(New ConversionItem("Disintegrations per second", 1, "Becquerel"))
            ' 1 / 60 = 0.0166666..., one disintegration spread over sixty seconds.
            conversion_Ratios.Add(New ConversionItem("Disintegration per minute", 0.016666666666666666, "Becquerel"))

            ' Stored before the read-back below, so the default pair is found in this table.
            Me.SetConversionRatios(conversion_Ratios)
            'Set Default Forced Ratio
            Dim ratios_forced As List(Of ConversionItem) = Me.GetConversionRatios()
            ' The default pair is chosen by name, so renaming either unit means changing this
            ' call.
            ConversionRegistry.Search_And_Sort_By_Name(ratios_forced, "Becquerel", "Curie")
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
            ' Delegates to NumericalConversion, which sets the handled flag.
            Return MyBase.Convert(baseObj, value, convertFrom, convertTo, otherArg, handled)
        End Function

        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "Radiation Activity"
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            'Return a plugininfo
            Dim info As New ConversionPair
            Dim author_str As String = "Jane Doe"
            info.SetSourceName(Me.Name)
            info.SetTargetName(author_str)
            info.SetOptions(Me.GetConvertFromList.ToList)
            ' Find returns the first entry whose trimmed name is "Becquerel", or Nothing.
            info.SetItem(Me.GetConversionRatios.Find(Function(x) (x.GetUnit.GetName.Trim = "Becquerel")))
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
            ' The same list as the sources.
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
        ''' Saving relies on the host defaults, since both override flags are False.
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
