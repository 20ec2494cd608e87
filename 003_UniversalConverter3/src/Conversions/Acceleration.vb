Namespace Conversions
''' <summary>
''' A class to convert numerical acceleration values between various units
''' </summary>
<System.Serializable()> _
Public NotInheritable Class Acceleration
    Inherits NumericalConversion
    Implements IConversion

    ''' <summary>
    ''' Creates a new instance of the Acceleration class
    ''' </summary>
    Public Sub New()
        ' Each entry pairs a display string with a factor on one common scale, the first entry
        ' having factor 1, plus an optional Unit; entries given Nothing have no Unit.
        Dim items As New List(Of ConversionItem)

        ' The display string of this factor-1 entry is also the registry key used at the end of
        ' the constructor, so the two lookups must keep the same ID.
        items.Add(New ConversionItem(StringTable.LookupString(73575776), 1, CType(StringTable.LookupString(73575802), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73575054), 0.01, CType(StringTable.LookupString(73575056), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73575067), 0.01, CType(StringTable.LookupString(73575056), Unit)))
        ' Several later factors are built from 1609.344: 0.44704 is 1609.344 / 3600 and 26.8224 is
        ' 1609.344 / 60.
        items.Add(New ConversionItem(StringTable.LookupString(73575081), 1609.344, CType(StringTable.LookupString(73575106), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73575127), 0.9144, CType(StringTable.LookupString(73575144), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73575165), 0.3048, CType(StringTable.LookupString(73574934), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73574939), 0.0254, CType(StringTable.LookupString(73574972), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73574977), 9.80665, CType(StringTable.LookupString(73575015), Unit)))
        ' 1.4111111111111111E-06 is 0.00508 / 3600 and the next one, 8.466666666666666E-05, is
        ' 0.00508 / 60; 0.00508 itself is 0.3048 / 60.
        items.Add(New ConversionItem(StringTable.LookupString(73575016), 1.4111111111111111E-06, CType(StringTable.LookupString(73575303), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73575334), 8.466666666666666E-05, CType(StringTable.LookupString(73575357), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73575376), 0.00508, CType(StringTable.LookupString(73575401), Unit)))
        ' 2.351852E-08 is 0.00508 / 216000, rounded to seven significant digits.
        items.Add(New ConversionItem(StringTable.LookupString(73575170), 2.351852E-08, CType(StringTable.LookupString(73575193), Unit)))
        ' This entry has the same factor as the entry three above, so the two differ only in their
        ' strings.
        items.Add(New ConversionItem(StringTable.LookupString(73575214), 8.466666666666666E-05, CType(StringTable.LookupString(73575239), Unit)))
        ' These six entries use only the factors 1.0E-05, 0.0001 and 10, each twice, and none has
        ' a Unit.
        items.Add(New ConversionItem(StringTable.LookupString(73575254), 1.0E-05, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73575269), 0.0001, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73575284), 10, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73575290), 1.0E-05, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73574549), 0.0001, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73574560), 10, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73574578), 9.80665, CType(StringTable.LookupString(73574592), Unit)))
        ' Derived from 0.0254: 1.175926E-07 is 0.0254 / 216000, 7.055555555555556E-06 is 0.0254 /
        ' 3600, 0.00042333333333333334 is 0.0254 / 60 and 1.959877E-09 is 0.0254 / 12960000.
        items.Add(New ConversionItem(StringTable.LookupString(73574601), 1.175926E-07, CType(StringTable.LookupString(73574624), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73574407), 7.055555555555556E-06, CType(StringTable.LookupString(73574430), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73574449), 0.00042333333333333334, CType(StringTable.LookupString(73574474), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73574499), 1.959877E-09, CType(StringTable.LookupString(73574522), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73574799), 7.055555555555556E-06, CType(StringTable.LookupString(73574816), Unit)))
        ' 0.5144444444444445 below is 1852 / 3600. This factor is that value / 3600, the next is
        ' that value / 60, and 514.4444444444445 is that value times 1000.
        items.Add(New ConversionItem(StringTable.LookupString(73574839), 0.0001429012, CType(StringTable.LookupString(73574855), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73574859), 0.008574074074074074, CType(StringTable.LookupString(73574885), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73574891), 0.5144444444444445, CType(StringTable.LookupString(73574661), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73574665), 514.4444444444445, CType(StringTable.LookupString(73574688), Unit)))
        ' 7.716049E-08 is 1 / 12960000, where 12960000 is 3600 squared. The next three factors are
        ' that value times 0.001, 0.01 and 1000.
        items.Add(New ConversionItem(StringTable.LookupString(73574709), 7.716049E-08, CType(StringTable.LookupString(73574733), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73574737), 7.716049E-11, CType(StringTable.LookupString(73574774), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73574779), 7.716049E-10, CType(StringTable.LookupString(73574040), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73574061), 7.716049E-05, CType(StringTable.LookupString(73574081), Unit)))
        ' 0.0002777777777777778 is 1 / 3600; the next three factors are 0.001, 0.01 and 1000
        ' divided by 3600.
        items.Add(New ConversionItem(StringTable.LookupString(73574102), 0.0002777777777777778, CType(StringTable.LookupString(73574120), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73574142), 2.7777777777777776E-07, CType(StringTable.LookupString(73573917), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73573932), 2.777777777777778E-06, CType(StringTable.LookupString(73573955), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73573970), 0.2777777777777778, CType(StringTable.LookupString(73574000), Unit)))
        ' 0.007450666666666667 is 0.44704 / 60. The seven-digit 0.0001241778 further down is
        ' 0.44704 / 3600.
        items.Add(New ConversionItem(StringTable.LookupString(73574279), 0.007450666666666667, CType(StringTable.LookupString(73574302), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73574321), 0.44704, CType(StringTable.LookupString(73574344), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73574371), 26.8224, CType(StringTable.LookupString(73574148), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73574169), 0.0001241778, CType(StringTable.LookupString(73574192), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73574213), 0.44704, CType(StringTable.LookupString(73574238), Unit)))

        Initialise(items)
        ' This call follows Initialise because the items it registers are read back through
        ' GetItems.
        ConversionRegistry.RegisterItems(GetItems(), New String() {StringTable.LookupString(73575776)})
    End Sub

    ''' <summary>Carries out the actual conversion between the values provided.</summary>
    ''' <param name="host">The host the conversion is run from.</param>
    ''' <param name="data">The value to convert.</param>
    ''' <param name="convertFrom">The units the value is currently in.</param>
    ''' <param name="convertTo">The units the value will be converted into.</param>
    ''' <param name="otherArgs">Any other arguments (not used by this conversion).</param>
    ''' <param name="error">Indicates whether the conversion failed.</param>
    ''' <returns>ConversionResult</returns>
    Public Shadows Function Convert(ByVal host As IConversionHost, ByVal data As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal otherArgs() As Object, ByRef [error] As Boolean) As ConversionResult Implements IConversion.Convert
        ' Shadows hides the inherited Convert so this member can carry the Implements clause. All
        ' of the work, including setting [error], is left to NumericalConversion.Convert, and the
        ' ByRef flag carries its value back to the caller.
        Return MyBase.Convert(host, data, convertFrom, convertTo, otherArgs, [error])
    End Function

    ''' <summary>The Name of the conversion.</summary>
    ''' <returns>Name as a string</returns>
    Public ReadOnly Property Name() As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73574253)
        End Get
    End Property

    ''' <summary>Provides information about the conversion (name, units and default unit)</summary>
    ''' <returns>ConversionPair structure with information about this conversion.</returns>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        GetConversionInfo = New ConversionPair

        ' The target name is this separate string, not one of the unit display strings.
        Dim example As String = StringTable.LookupString(73574264)

        GetConversionInfo.SetSourceName(Name)
        GetConversionInfo.SetTargetName(example)
        GetConversionInfo.SetOptions(GetConvertFromList().ToList())
        ' The default is chosen by the trimmed Unit name, not by the display string. List.Find
        ' returns Nothing when no entry matches, and the pair is then left without a default item.
        GetConversionInfo.SetItem(GetItems().Find(Function(item) item.GetUnit().GetName().Trim() = StringTable.LookupString(73573770)))
    End Function

    ''' <summary>Returns the units that this conversion can convert from.</summary>
    ''' <returns>Array of strings containing convert from units (identical to convert to units).</returns>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(GetItems())
    End Function

    ''' <summary>Returns the units that this conversion can convert to.</summary>
    ''' <returns>Array of strings containing convert to units</returns>
    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Both directions offer the same array, so any unit can be paired with any other,
        ' including itself.
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Does any initialisation the conversion needs when it is loaded (none for this conversion).
    ''' </summary>
    ''' <param name="host">The host the conversion is loaded into.</param>
    Public Sub Initialize(ByRef host As IConversionHost) Implements IConversion.Initialize

    End Sub

    ''' <summary>Not used by this conversion.</summary>
    ''' <returns>An empty string</returns>
    Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
        Get
            Return String.Empty
        End Get
    End Property

    ''' <summary>Gets a value indicating whether this addin can be used to save as it is currently in the convert to unit.</summary>
    ''' <returns>Boolean</returns>
    Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
        Get
            Return True
        End Get
    End Property

    ''' <summary>Gets a value indicating whether this conversion does everything needed for the open file dialog.</summary>
    ''' <returns>Boolean</returns>
    Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
        Get
            Return False
        End Get
    End Property

    ''' <summary>Gets a value indicating whether this conversion does everything needed for the save file dialog.</summary>
    ''' <returns>Boolean</returns>
    Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
        Get
            Return False
        End Get
    End Property

    ''' <summary>Carries out any actions that need to be carried out before the save file dialog is shown.</summary>
    ''' <param name="request">The convert request that is about to be processed.</param>
    ''' <param name="host">The host the conversion is run from.</param>
    Public Sub BeforeSave(ByRef request As ConversionRequest, ByVal host As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    ''' <summary>Carries out any actions that need to be carried out after the open file dialog is shown.</summary>
    ''' <param name="request">The convert request that was just carried out.</param>
    ''' <param name="host">The host the conversion is run from.</param>
    Public Sub AfterOpen(ByVal request As ConversionRequest, ByVal host As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    ''' <summary>Indicates whether the conversion needs an internet connection to work.</summary>
    ''' <returns>Boolean</returns>
    Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    ''' <summary>Defines other arguments used by the Convert function, such as a To/From boolean or others (currency date, temperature scale etc.)</summary>
    ''' <returns>Nothing, as this conversion uses no other arguments</returns>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        ' This returns Nothing rather than an empty array, so callers must test for Nothing before
        ' reading the result.
        Return Nothing
    End Function

    ''' <summary>
    ''' Carries out any tidying up the conversion needs, e.g. tell any loaded forms to close
    ''' </summary>
    ''' <param name="host">The host the conversion is unloaded from.</param>
    Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

    End Sub

End Class
End Namespace
