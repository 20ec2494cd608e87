Imports Universal_Converter_3.Conversions

Namespace Conversions
    ''' <summary>
    ''' Absorbed-dose units for the numeric converter. Only the unit table, the name and the default
    ''' pair are defined here.
    ''' </summary>
    <Serializable()> Public NotInheritable Class RadiationAbsorbedDose
        Inherits NumericalConversion
        Implements IConversion

#Region " Constructors "

        Public Sub New()
            Dim conversion_Ratios As New List(Of ConversionItem)
            conversion_Ratios.Add(New ConversionItem("Gray", 1, "Erg"))
            ' 1 rad = 0.01 gray, matching this ratio.
            conversion_Ratios.Add(New ConversionItem("Rad", 0.01, "Gray"))
            conversion_Ratios.Add(New ConversionItem("Rem", 1, "Sievert"))
            ' The target name is resolved from the string table during construction.
            conversion_Ratios.Add(New ConversionItem("Kilojoule", 1000, StringTable.LookupString(73658743)))
            conversion_Ratios.Add(New ConversionItem("Centigray", 0.01, "Milligray"))
            conversion_Ratios.Add(New ConversionItem("Millirads", 0.00001, "Microgray"))
            ' This store must come before the read-back below, or the default would be searched
            ' for in a list without these units.
            Me.SetConversionRatios(conversion_Ratios)

            'Set Default Forced Ratio
            Dim ratios_forced As List(Of ConversionItem) = Me.GetConversionRatios()
            ' The default pair is given by the names "Gray" and "Rad", and both must match names
            ' in the list exactly.
            ConversionRegistry.Search_And_Sort_By_Name(ratios_forced, "Gray", "Rad")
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
            ' Conversion, input checks and the handled flag are all left to the base class.
            Return MyBase.Convert(baseObj, value, convertFrom, convertTo, otherArg, handled)
        End Function

        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "Radiation Absorbed Dose"
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            'Return a plugininfo
            Dim info As New ConversionPair
            Dim author_str As String = "Jane Doe"
            info.SetSourceName(Me.Name)
            info.SetTargetName(author_str)
            info.SetOptions(Me.GetConvertFromList.ToList)
            ' "Gray" must equal a trimmed name. Find returns the first such entry, or Nothing.
            info.SetItem(Me.GetConversionRatios.Find(Function(x) (x.GetUnit.GetName.Trim = "Gray")))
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
            ' Identical to the from-list.
            Return Me.GetConvertFromList()
        End Function

        ''' <summary>
        ''' Empty, because the constructor has already built the table.
        ''' </summary>
        Public Sub Initialize(ByRef baseObj As IConversionHost) Implements IConversion.Initialize
            'Do initial stuff such as loading plugin files, etc.

        End Sub

        Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty 'nothing
            End Get
        End Property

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
        ''' Returns Nothing, not an empty array.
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
