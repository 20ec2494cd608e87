Namespace Conversions
    ''' <summary>
    ''' Fuel-consumption units scaled through NumericalConversion, by fixed factors or, for the mpg
    ''' units, by reciprocal functions. Litre per kilometer, with factor 1, is the primary unit.
    ''' </summary>
    <Serializable()> Public NotInheritable Class FuelConsumption
        Inherits NumericalConversion
        Implements IConversion

#Region " Constructor "
        ''' <summary>
        ''' The list assigned here is what GetConvertFromList and GetConversionInfo read through
        ''' IConversion_CurrentItems. The four mpg entries use lambdas because each result is
        ''' inversely proportional to v, which no single multiplier can express. For the imperial
        ''' one, v = 10 gives 2.82481053 / 10 = 0.282481053, and v = 20 gives half of that. Each
        ''' "100" variant's constant is its plain constant divided by 100, so for the same v it
        ''' returns a result 100 times smaller.
        ''' </summary>
        Public Sub New()
            IConversion_CurrentItems = New List(Of ConversionItem) From {
                New ConversionItem("Litre Per Kilometer", 1, "l/km"), 'primary unit
                New ConversionItem("Litre Per 100 Kilometers", 0.01, "l/ 100km"),
                New ConversionItem("Miles Per gallon (Imperial)", Function(v) 2.82481053 / v, "mpg (imp)"),
                New ConversionItem("100 Miles per gallon (Imperial)", Function(v) 0.0282481053 / v, "100 mpg (imp)"),
                New ConversionItem("Miles Per gallon (US)", Function(v) 2.35214583 / v, "mpg (US)"),
                New ConversionItem("100 Miles Per Gallon (US)", Function(v) 0.0235214583 / v, "100 mpg (US)")}

            ' _w is a second reference to the same List object, not a copy, so anything
            ' DisablePreference does to the items is also seen through IConversion_CurrentItems.
            Dim _w As List(Of ConversionItem) = IConversion_CurrentItems

            ' Must match the primary entry's name exactly. The lookup in GetConversionInfo holds
            ' its own copy of the same string, so both change together.
            Dim _primary() As String = {"Litre Per Kilometer"}
            ' Runs only after the list is complete, so the call sees every entry, including the
            ' reciprocal ones.
            ConversionRegistry.DisablePreference(_w, _primary)
        End Sub
#End Region

#Region " Convert "
        ''' <summary>
        ''' The ByRef flag is handed straight to MyBase.Convert, so the host sees whatever the base
        ''' call leaves in it.
        ''' </summary>
        Public Overloads Overrides Function Convert( _
                        ByVal _calledFrom As IConversionHost, _
                        ByVal value As Object, _
                        ByVal fromUnit As Object, _
                        ByVal toUnit As Object, _
                        ByVal otherArgs() As Object, _
                        ByRef resetConvertToList As Boolean) As ConversionResult _
                        Implements IConversion.Convert

            ' Binds IConversion.Convert to the shared numeric conversion. All unit-specific
            ' behaviour comes from the factors in the constructor.
            Return MyBase.Convert(_calledFrom, value, fromUnit, toUnit, otherArgs, resetConvertToList)
        End Function
#End Region

#Region " Name "
        ''' <summary>
        ''' Looked up on every read, not cached, so the source name in GetConversionInfo follows the
        ''' string table.
        ''' </summary>
        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return StringTable.LookupString(73561412)
            End Get
        End Property
#End Region

#Region " Get Conversion Info "
        ''' <summary>
        ''' Fills the pair with Name, the fixed description, a list copy of the display names, and
        ''' the item whose trimmed unit name equals the primary name.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim _ci As ConversionPair
            ' This description goes in through SetTargetName, so the target-name slot of this pair
            ' carries text, not a unit.
            Dim _info As String = "Converts between fuel consumption units. Generally exact with some rounding performed."

            _ci.SetSourceName(Name)
            _ci.SetTargetName(_info)
            _ci.SetOptions(GetConvertFromList.ToList())
            ' Find returns Nothing if no trimmed name equals "Litre Per Kilometer", leaving no
            ' preferred item.
            _ci.SetItem(IConversion_CurrentItems.Find(Function(x) x.GetUnit().GetName().Trim = "Litre Per Kilometer"))

            Return _ci
        End Function
#End Region

#Region " Units "
        ''' <summary>
        ''' Rebuilt from IConversion_CurrentItems on each call, so the names always match the
        ''' current items.
        ''' </summary>
        Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(IConversion_CurrentItems)
        End Function

        ''' <summary>
        ''' Both directions offer the same names, so any unit can be a target for any source,
        ''' including a pair made of one factor-based unit and one reciprocal unit.
        ''' </summary>
        Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function
#End Region

#Region " Initialize "
        Public Overloads Sub Initialize(ByRef calledFrom As IConversionHost) Implements IConversion.Initialize
        End Sub
#End Region

#Region " Extra Info "
        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property
#End Region

#Region " Open / Save "
        ''' <summary>
        ''' Saving is offered. The overrides below return False and BeforeSave and AfterOpen do
        ''' nothing, so saved requests pass through unchanged.
        ''' </summary>
        Public ReadOnly Property SupportsSave As Boolean Implements IConversion.SupportsSave
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultOpen As Boolean Implements IConversion.OverrideDefaultOpen
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultSave As Boolean Implements IConversion.OverrideDefaultSave
            Get
                Return False
            End Get
        End Property

        Public Sub BeforeSave(ByRef Save As ConversionRequest, ByVal CallingBox As IConversionHost) Implements IConversion.BeforeSave
            'nothing to do
        End Sub

        Public Sub AfterOpen(ByVal Open As ConversionRequest, ByVal CallingBox As IConversionHost) Implements IConversion.AfterOpen
            'nothing to do
        End Sub

        ''' <summary>
        ''' Every factor and lambda is a constant set in the constructor.
        ''' </summary>
        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' A caller that loops over the result must check for Nothing, because no empty array is
        ''' returned.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            ' No extra options are offered for this conversion.
            Return Nothing
        End Function
#End Region

#Region " DeInitialize "
        ''' <summary>
        ''' Empty, like Initialize, because nothing is acquired that needs releasing.
        ''' </summary>
        Public Overloads Sub DeInitialize(ByRef calledFrom As IConversionHost) Implements IConversion.DeInitialize
        End Sub
#End Region

    End Class
End Namespace
