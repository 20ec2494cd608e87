Namespace Conversions
''' <summary>
''' A class to convert numerical angular speed values between various units
''' </summary>
<System.Serializable()> _
Public NotInheritable Class AngularSpeed
    Inherits NumericalConversion
    Implements IConversion

    ''' <summary>
    ''' Creates a new instance of the AngularSpeed class
    ''' </summary>
    Public Sub New()
        ' Every factor is on the scale of the first entry, which has factor 1.
        Dim items As New List(Of ConversionItem)

        items.Add(New ConversionItem(StringTable.LookupString(73571349), 1, CType(StringTable.LookupString(73571361), Unit)))
        ' 0.00174532925199433 is π / 1800 and 0.1047197551196598 is π / 30. The next two factors
        ' are 2π and 2π × 1000.
        items.Add(New ConversionItem(StringTable.LookupString(73571382), 0.00174532925199433, CType(StringTable.LookupString(73571399), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73571414), 0.1047197551196598, CType(StringTable.LookupString(73571425), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73571442), 6.28318530717959, CType(StringTable.LookupString(73571725), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73571740), 6283.18530717959, CType(StringTable.LookupString(73571764), Unit)))
        ' 4.848136811095361E-06 is π / 648000 and 0.0002908882086657217 is π / 10800, both at full
        ' double precision. The next two factors are π / 180 and π / 180 × 1000.
        items.Add(New ConversionItem(StringTable.LookupString(73571780), 4.848136811095361E-06, CType(StringTable.LookupString(73571798), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73571801), 0.0002908882086657217, CType(StringTable.LookupString(73571829), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73571834), 0.0174532925199433, CType(StringTable.LookupString(73571606), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73571609), 17.4532925199433, CType(StringTable.LookupString(73571634), Unit)))
        ' 2.777777777777778E-05 is 1 / 36000.
        items.Add(New ConversionItem(StringTable.LookupString(73571654), 2.777777777777778E-05, CType(StringTable.LookupString(73571664), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73571685), 0.10666666666666667, CType(StringTable.LookupString(73571697), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73570944), 1000, CType(StringTable.LookupString(73570969), Unit)))
        ' These four entries repeat the factors of the second to fifth entries, π / 1800, π / 30,
        ' 2π and 2000π, under different strings.
        items.Add(New ConversionItem(StringTable.LookupString(73570991), 0.00174532925199433, CType(StringTable.LookupString(73571013), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73571016), 0.1047197551196598, CType(StringTable.LookupString(73571040), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73571061), 6.28318530717959, CType(StringTable.LookupString(73570829), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73570832), 6283.18530717959, CType(StringTable.LookupString(73570869), Unit)))
        ' 1.1574074074074074E-06 is 1 / 864000. The next factor, 2.0200570046230665E-07, is π /
        ' 180 divided by 86400.
        items.Add(New ConversionItem(StringTable.LookupString(73570873), 1.1574074074074074E-06, CType(StringTable.LookupString(73570890), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73570905), 2.0200570046230665E-07, CType(StringTable.LookupString(73570922), Unit)))
        ' 7.272205216642918E-05 is 2π / 86400. This entry and the last entry share that factor.
        items.Add(New ConversionItem(StringTable.LookupString(73570943), 7.272205216642918E-05, CType(StringTable.LookupString(73571220), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73571225), 7.272205216642918E-05, CType(StringTable.LookupString(73571241), Unit)))

        Initialise(items)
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
        ' Shadows exists only so this member can carry Implements IConversion.Convert. The base
        ' routine does the calculation and sets [error], which returns to the caller by reference.
        Return MyBase.Convert(host, data, convertFrom, convertTo, otherArgs, [error])
    End Function

    ''' <summary>The Name of the conversion.</summary>
    ''' <returns>Name as a string</returns>
    Public ReadOnly Property Name() As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73571258)
        End Get
    End Property

    ''' <summary>Provides information about the conversion (name, units and default unit)</summary>
    ''' <returns>ConversionPair structure with information about this conversion.</returns>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        GetConversionInfo = New ConversionPair

        Dim example As String = StringTable.LookupString(73571286)

        GetConversionInfo.SetSourceName(Name)
        GetConversionInfo.SetTargetName(example)
        GetConversionInfo.SetOptions(GetConvertFromList().ToList())
        ' The default unit is matched on the trimmed Unit name, not on the display string.
        ' List.Find returns Nothing when no entry matches.
        GetConversionInfo.SetItem(GetItems().Find(Function(item) item.GetUnit().GetName().Trim() = StringTable.LookupString(73570339)))
    End Function

    ''' <summary>Returns the units that this conversion can convert from.</summary>
    ''' <returns>Array of strings containing convert from units (identical to convert to units).</returns>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(GetItems())
    End Function

    ''' <summary>Returns the units that this conversion can convert to.</summary>
    ''' <returns>Array of strings containing convert to units</returns>
    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Both lists are the same, so each unit converts to every other.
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
        ' This returns Nothing, not an empty array, so callers must handle Nothing.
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
