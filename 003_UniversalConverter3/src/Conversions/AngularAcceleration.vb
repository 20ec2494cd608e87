Namespace Conversions
''' <summary>
''' A class to convert numerical angular acceleration values between various units
''' </summary>
<System.Serializable()> _
Public NotInheritable Class AngularAcceleration
    Inherits NumericalConversion
    Implements IConversion

    ''' <summary>
    ''' Creates a new instance of the AngularAcceleration class
    ''' </summary>
    Public Sub New()
        ' Factors are relative to the first entry, which has factor 1.
        Dim items As New List(Of ConversionItem)

        items.Add(New ConversionItem(StringTable.LookupString(73572374), 1, CType(StringTable.LookupString(73572393), Unit)))
        ' 4.848137E-07 is π / 6480000 and 0.00174532925199433 is π / 1800.
        items.Add(New ConversionItem(StringTable.LookupString(73572415), 4.848137E-07, CType(StringTable.LookupString(73572439), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73572455), 0.00174532925199433, CType(StringTable.LookupString(73572473), Unit)))
        ' This factor is 2π, and the next is 2π × 10^6.
        items.Add(New ConversionItem(StringTable.LookupString(73572747), 6.28318530717959, CType(StringTable.LookupString(73572781), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73572797), 6.28318530717959E+06, CType(StringTable.LookupString(73572828), Unit)))
        ' 1.346705E-09 is π / 648000 further divided by 3600, and the next factor, 4.848137E-06,
        ' is π / 648000.
        items.Add(New ConversionItem(StringTable.LookupString(73572845), 1.346705E-09, CType(StringTable.LookupString(73572614), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73572618), 4.848137E-06, CType(StringTable.LookupString(73572653), Unit)))
        ' The next two factors are π / 180 and π / 180 × 10^6.
        items.Add(New ConversionItem(StringTable.LookupString(73572659), 0.0174532925199433, CType(StringTable.LookupString(73572694), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73572698), 17453.2925199433, CType(StringTable.LookupString(73572730), Unit)))
        ' 7.716049E-08 is 1 / 12960000 (3600 squared) and 0.0002777778 is 1 / 3600, both rounded
        ' to seven digits.
        items.Add(New ConversionItem(StringTable.LookupString(73571983), 7.716049E-08, CType(StringTable.LookupString(73572000), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73572022), 0.0002777778, CType(StringTable.LookupString(73572041), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73572057), 1000000.0, CType(StringTable.LookupString(73572089), Unit)))
        ' These four entries reuse the factors of the second to fifth entries with their own
        ' strings. The last of them is 2π × 10^6 given to seven digits, so it is close to the
        ' full-precision literal above but not equal to it.
        items.Add(New ConversionItem(StringTable.LookupString(73571848), 4.848137E-07, CType(StringTable.LookupString(73571885), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73571889), 0.00174532925199433, CType(StringTable.LookupString(73571920), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73571942), 6.28318530717959, CType(StringTable.LookupString(73572229), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73572233), 6.283185E+06, CType(StringTable.LookupString(73572277), Unit)))
        ' 0.104719755 is π / 30, rounded to nine significant digits.
        items.Add(New ConversionItem(StringTable.LookupString(73572282), 0.104719755, CType(StringTable.LookupString(73572315), Unit)))

        ' Unlike the acceleration conversion, this constructor does not call ConversionRegistry.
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
        ' Shadows replaces the inherited member only so that it can implement IConversion.Convert.
        ' Errors are reported through the ByRef flag that the base sets.
        Return MyBase.Convert(host, data, convertFrom, convertTo, otherArgs, [error])
    End Function

    ''' <summary>The Name of the conversion.</summary>
    ''' <returns>Name as a string</returns>
    Public ReadOnly Property Name() As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73572350)
        End Get
    End Property

    ''' <summary>Provides information about the conversion (name, units and default unit)</summary>
    ''' <returns>ConversionPair structure with information about this conversion.</returns>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        GetConversionInfo = New ConversionPair

        Dim example As String = StringTable.LookupString(73572113)

        GetConversionInfo.SetSourceName(Name)
        GetConversionInfo.SetTargetName(example)
        GetConversionInfo.SetOptions(GetConvertFromList().ToList())
        ' The default item is found by its trimmed Unit name. If no entry matches, Find returns
        ' Nothing.
        GetConversionInfo.SetItem(GetItems().Find(Function(item) item.GetUnit().GetName().Trim() = StringTable.LookupString(73571328)))
    End Function

    ''' <summary>Returns the units that this conversion can convert from.</summary>
    ''' <returns>Array of strings containing convert from units (identical to convert to units).</returns>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(GetItems())
    End Function

    ''' <summary>Returns the units that this conversion can convert to.</summary>
    ''' <returns>Array of strings containing convert to units</returns>
    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' One array serves both lists.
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
        ' A return of Nothing means this conversion defines no extra arguments.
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
