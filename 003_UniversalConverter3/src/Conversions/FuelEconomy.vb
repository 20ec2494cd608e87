Namespace Conversions
    ''' <summary>
    ''' Fuel-economy units with mile per gallon (Imperial), factor 1, as the primary unit. The
    ''' arithmetic itself happens in NumericalConversion.
    ''' </summary>
    <Serializable()> Public NotInheritable Class FuelEconomy
        Inherits NumericalConversion
        Implements IConversion

#Region " Constructor "
        ''' <summary>
        ''' Unlike FuelConsumption, every entry here passes a fixed factor and none passes a
        ''' function, so each unit is proportional to the primary. Some factors are tied together.
        ''' 354.00619 is exactly 1000 times the 0.35400619 of "Kilometers Per Litre". The entries
        ''' using symbol lookups 73560474 and 73560529 have factors about 2 and 4 times those using
        ''' 73560161 (1.056688209 × 2 ≈ 2.113376419, × 4 ≈ 4.226752838). Changing one factor in such
        ''' a group leaves the others out of step.
        ''' </summary>
        Public Sub New()
            ' Most names and symbols here are looked up from StringTable at construction, so their
            ' text depends on the string table rather than this file. Only the literal entries can
            ' be matched by name in this class.
            IConversion_CurrentItems = New List(Of ConversionItem) From {
                New ConversionItem("Mile Per Gallon (Imperial)", 1, "mpg (imp)"), 'primary unit
                New ConversionItem("Meter Per Gallon (Imperial)", 1609.344, "m/gal (imp)"),
                New ConversionItem("Mile Per Gallon (US)", 0.832674185, "mpg (US)"),
                New ConversionItem("Yard Per Gallon (US)", 489.5755247, "yd/gal"),
                New ConversionItem("Mile Per Gallon (Metric)", 264.1720524, "mpg (metric)"),
                New ConversionItem("Kilometers Per Litre", 0.35400619, "km/l"),
                New ConversionItem(StringTable.LookupString(73560900), 0.219968799, "km/l"),
                New ConversionItem(StringTable.LookupString(73560924), 425.1437075, StringTable.LookupString(73560939)),
                New ConversionItem(StringTable.LookupString(73560953), 354.00619, StringTable.LookupString(73560939)),
                New ConversionItem(StringTable.LookupString(73560208), 0.001, StringTable.LookupString(73560232)),
                New ConversionItem(StringTable.LookupString(73560252), 1000, StringTable.LookupString(73560273)),
                New ConversionItem(StringTable.LookupString(73560294), 0.001307951, StringTable.LookupString(73560317)),
                New ConversionItem(StringTable.LookupString(73560066), 0.035314667, StringTable.LookupString(73560089)),
                New ConversionItem(StringTable.LookupString(73560110), 61.02374409, StringTable.LookupString(73560133)),
                New ConversionItem(StringTable.LookupString(73560138), 1.056688209, StringTable.LookupString(73560161)),
                New ConversionItem(StringTable.LookupString(73560181), 0.879875195, StringTable.LookupString(73560161)),
                New ConversionItem(StringTable.LookupString(73560460), 2.113376419, StringTable.LookupString(73560474)),
                New ConversionItem(StringTable.LookupString(73560494), 1.759750389, StringTable.LookupString(73560474)),
                New ConversionItem(StringTable.LookupString(73560516), 4.226752838, StringTable.LookupString(73560529)),
                New ConversionItem(StringTable.LookupString(73560550), 3.519500777, StringTable.LookupString(73560529)),
                New ConversionItem("Light Foot Per Gallon (Metric)", 33.8140227, "ft/metric gal"),
                New ConversionItem("Light Yard Per Gallon (Metric)", 35.19500777, "ft/metric gal")}

            ' _w refers to the same List object as IConversion_CurrentItems, not a copy, so
            ' changes DisablePreference makes to the items are seen by GetConvertFromList too.
            Dim _w As List(Of ConversionItem) = IConversion_CurrentItems

            ' Matched against the literal first entry. Making a looked-up entry primary would need
            ' its looked-up text here instead.
            Dim _primary() As String = {"Mile Per Gallon (Imperial)"}
            ' Called with the complete 22-entry list, so every unit, looked-up or literal, is
            ' there to be matched against the primary name.
            ConversionRegistry.DisablePreference(_w, _primary)
        End Sub
#End Region

#Region " Convert "
        ''' <summary>
        ''' The ByRef flag goes straight to MyBase.Convert, so the host sees whatever value the base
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

            ' Binds IConversion.Convert to the shared numeric conversion, passing every argument
            ' through unchanged.
            Return MyBase.Convert(_calledFrom, value, fromUnit, toUnit, otherArgs, resetConvertToList)
        End Function
#End Region

#Region " Name "
        ''' <summary>
        ''' Uses its own lookup id and is read again on each access. GetConversionInfo passes it on
        ''' as the source name, so that text comes from the string table too.
        ''' </summary>
        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return StringTable.LookupString(73560390)
            End Get
        End Property
#End Region

#Region " Get Conversion Info "
        ''' <summary>
        ''' Fills a ConversionPair with Name, the fixed description and a list copy of the display
        ''' names. SetItem is never called here, so no item is chosen by this method.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim _ci As ConversionPair
            ' This text is stored through SetTargetName, so the target-name slot holds a
            ' description, not a unit name.
            Dim _info As String = "Converts between fuel efficiency units. Generally exact with some rounding performed."

            _ci.SetSourceName(Name)
            _ci.SetTargetName(_info)
            ' No preferred item is set here, unlike Frequency and FuelConsumption, although the
            ' constructor still passes a primary unit to DisablePreference.
            _ci.SetOptions(GetConvertFromList.ToList())

            Return _ci
        End Function
#End Region

#Region " Units "
        ''' <summary>
        ''' Rebuilt from IConversion_CurrentItems on every call. Most names come from StringTable
        ''' lookups, so the returned strings, and their order on screen, follow that table.
        ''' </summary>
        Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(IConversion_CurrentItems)
        End Function

        ''' <summary>
        ''' Returning the from-list makes both directions identical, so any of the 22 units can be a
        ''' target for any source, and source and target can even be the same unit.
        ''' </summary>
        Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function
#End Region

#Region " Initialize "
        ''' <summary>
        ''' Empty because all of the unit data is built in the constructor. The host argument is not
        ''' used.
        ''' </summary>
        Public Overloads Sub Initialize(ByRef calledFrom As IConversionHost) Implements IConversion.Initialize
        End Sub
#End Region

#Region " Extra Info "
        ''' <summary>
        ''' Returns an empty string, not Nothing, so a caller can show it as text without a null
        ''' check.
        ''' </summary>
        Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property
#End Region

#Region " Open / Save "
        ''' <summary>
        ''' Saving is offered, while both overrides below return False and the save and open hooks
        ''' are empty. Requests are stored and reopened without any change made by this class.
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
        ''' Every factor is a constant written in the constructor, so no outside data is fetched.
        ''' </summary>
        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' A caller that loops over the result must check for Nothing, because this returns Nothing
        ''' and not an empty array.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            ' No extra options are offered for this conversion.
            Return Nothing
        End Function
#End Region

#Region " DeInitialize "
        ''' <summary>
        ''' Empty, like Initialize, because nothing is acquired here that would need releasing.
        ''' </summary>
        Public Overloads Sub DeInitialize(ByRef calledFrom As IConversionHost) Implements IConversion.DeInitialize
        End Sub
#End Region

    End Class
End Namespace
