Imports Universal_Converter_3.Conversions

Namespace Conversions
    ''' <summary>
    ''' Radiation exposure units for the numeric converter. The table, display name and default come
    ''' from here; the arithmetic comes from NumericalConversion.
    ''' </summary>
    <Serializable()> Public NotInheritable Class Radiation
        Inherits NumericalConversion
        Implements IConversion

#Region " Constructors "

        Public Sub New()
            Dim conversion_Ratios As New List(Of ConversionItem)
            ' Ratio 1, and the name matched by the default pair and by GetConversionInfo. Renaming
            ' it requires updating both strings.
            conversion_Ratios.Add(New ConversionItem("Coulomb per kilogram", 1, "Roentgen"))
            ' Names taken from the string table are resolved when the constructor runs.
            conversion_Ratios.Add(New ConversionItem("Ampere per kilogram", 0.01, StringTable.LookupString(73571361)))
            conversion_Ratios.Add(New ConversionItem("Roentgen", 1, StringTable.LookupString(73659228)))
            conversion_Ratios.Add(New ConversionItem("Cosmic ray unit per minute", 1, "Cosmic ray unit"))
            conversion_Ratios.Add(New ConversionItem("Cosmic ray unit per second", 1, "Cosmic ray unit per minute"))
            conversion_Ratios.Add(New ConversionItem("Counts per minute per ml", 0.01, StringTable.LookupString(73658567)))
            ' Set before the read-back below, so the default search runs over this list.
            Me.SetConversionRatios(conversion_Ratios)
            'Set Default Forced Ratio
            Dim ratios_forced As List(Of ConversionItem) = Me.GetConversionRatios()
            ConversionRegistry.Search_And_Sort_By_Name(ratios_forced, "Coulomb per kilogram")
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
            ' Delegates everything, the handled flag included.
            Return MyBase.Convert(baseObj, value, convertFrom, convertTo, otherArg, handled)
        End Function

        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "Radiation"
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            'Return a plugininfo
            Dim info As New ConversionPair
            Dim author_str As String = "Jane Doe"
            info.SetSourceName(Me.Name)
            info.SetTargetName(author_str)
            info.SetOptions(Me.GetConvertFromList.ToList)
            ' Returns the first match by trimmed name, or Nothing when none matches, which SetItem
            ' then receives.
            info.SetItem(Me.GetConversionRatios.Find(Function(x) (x.GetUnit.GetName.Trim = "Coulomb per kilogram")))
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
            ' The same list both ways, so every pair of listed units is offered.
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
        ''' Saving uses the host defaults: the overrides are False and the hooks below do nothing.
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
        ''' Returns Nothing rather than an empty array, so callers must check before using it.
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
