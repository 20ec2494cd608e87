' Builds the Magnetic Field Strength category. The constructor stores three units through
' SetItems, on a scale where Ampere per Meter is 1, and then marks that unit preferred. Convert
' passes its arguments unchanged to NumericalConversion.Convert. The pick-lists and
' GetConversionInfo's default item are read back from the stored table through GetItems.
Namespace Conversions
    <Serializable>
    Public NotInheritable Class MagneticFieldStrength
        Inherits NumericalConversion
        Implements IConversion
        ''' <summary>
        '''Creates a new Number Conversion with a Numerical value
        ''' </summary>
        Public Sub New()
            Dim items As New List(Of ConversionItem)
            items.Add(New ConversionItem("Ampere per Meter", 1, CType("A/m", Unit)))
            ' 79.577471546 is 1000 / (4π) to nine decimals, which is 100 times the Gilbert per
            ' Meter factor below.
            items.Add(New ConversionItem("Oersted", 79.577471546, CType("Oe", Unit)))
            ' 0.79577471546 is 10 / (4 × π) cut to eleven decimals. LinearCurrentDensity keeps this
            ' figure at full Double precision, so the two categories differ past the eleventh
            ' decimal.
            items.Add(New ConversionItem("Gilbert per Meter", 0.79577471546, CType("G/m", Unit)))
            ' Stores the three items; the SetPreferred call on the next line relies on GetItems()
            ' returning them.
            Me.SetItems(items)
            ' Marks the factor-1 entry as preferred, by the same display text it was added with.
            ConversionRegistry.SetPreferred(GetItems(), New String() {"Ampere per Meter"})
        End Sub
        ''' <summary>
        ''' Forwards every argument unchanged to the base; handled is ByRef, so whatever the base
        ''' sets reaches the caller.
        ''' </summary>
        Public Overloads Function Convert(ByVal settings As IConversionHost, ByVal Value As Object, ByVal unit1 As Object, ByVal unit2 As Object, _
             ByVal args() As Object, _
             ByRef handled As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(settings, Value, unit1, unit2, args, handled)
        End Function

        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "Magnetic Field Strength"
            End Get
        End Property
        ''' <summary>
        ''' Builds the pair from Name, a looked-up label, the full from-list, and the first item
        ''' whose trimmed unit text matches a looked-up symbol; Find returns the item type's default
        ''' when none matches.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim result As ConversionPair = Nothing
            Dim link As String = StringTable.LookupString(73644974)
            result.SetSourceName(Me.Name)
            result.SetTargetName(link)
            result.SetOptions(GetConvertFromList.ToList)
            result.SetItem(GetItems().Find(Function(m)
                                               ' Uses the same string-table key, 73548292, as
                                               ' LinearCurrentDensity's default match.
                                               Return m.GetUnit().GetText().Trim() = StringTable.LookupString(73548292)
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
        ''' Returns the same names as the from-list, so every unit can be chosen on either side.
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
        ''' <summary>
        ''' Returns True; with both override flags False and empty BeforeSave and AfterOpen, this
        ''' category adds no save or open work of its own.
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

        ''' <summary>
        ''' cr is passed ByRef but left untouched.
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
        ''' Nothing was set up, so there is nothing to release.
        ''' </summary>
        Public Sub DeInitialize(ByRef settings As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class
End Namespace
