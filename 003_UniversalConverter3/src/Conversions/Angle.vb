Namespace Conversions
''' <summary>
''' A class to convert numerical angle values between various units
''' </summary>
<System.Serializable()> _
Public NotInheritable Class Angle
    Inherits NumericalConversion
    Implements IConversion

    ''' <summary>
    ''' Creates a new instance of the Angle class
    ''' </summary>
    Public Sub New()
        ' All factors share the scale of the first entry, which has factor 1. Most are exact
        ' fractions of π; for example 0.0174532925199433 is π / 180 and 6.28318530717959 is 2π.
        Dim items As New List(Of ConversionItem)

        items.Add(New ConversionItem(StringTable.LookupString(73573789), 1, CType(StringTable.LookupString(73573794), Unit)))
        ' 0.0009817477 is π / 3200, rounded to seven significant digits. The short literals just
        ' below are rounded the same way: 0.0002908882 is π / 10800 and 4.848137E-06 is π /
        ' 648000. The entries with E-07 and E-09 are those values divided by 1000.
        items.Add(New ConversionItem(StringTable.LookupString(73573813), 0.0009817477, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73573838), 0.0002908882, CType(StringTable.LookupString(73573855), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73573856), 2.908882E-07, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73573886), 4.848137E-06, CType(StringTable.LookupString(73573647), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73573648), 4.848137E-09, Nothing))
        ' 0.0245436926061703 is 2π / 256. Three entries share it, and none has a Unit.
        items.Add(New ConversionItem(StringTable.LookupString(73573678), 0.0245436926061703, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73573690), 0.0245436926061703, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73573718), 0.0245436926061703, Nothing))
        ' Six entries in this list use 2π, and only one of them carries a Unit.
        items.Add(New ConversionItem(StringTable.LookupString(73573721), 6.28318530717959, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73573742), 6.28318530717959, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73573746), 0.0174532925199433, CType(StringTable.LookupString(73572999), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73573007), 6.28318530717959, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73573017), 6.28318530717959, Nothing))
        ' 0.015707963267949 is π / 200. These four entries also share one Unit string.
        items.Add(New ConversionItem(StringTable.LookupString(73573033), 0.015707963267949, CType(StringTable.LookupString(73573043), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73573062), 0.015707963267949, CType(StringTable.LookupString(73573043), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73573065), 0.015707963267949, CType(StringTable.LookupString(73573043), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73573085), 0.015707963267949, CType(StringTable.LookupString(73573043), Unit)))
        ' This factor is π, and the next one, 0.26179938779915, is π / 12.
        items.Add(New ConversionItem(StringTable.LookupString(73573091), 3.14159265358979, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73573117), 0.26179938779915, Nothing))
        ' This entry has the same factor and Unit string as the third entry, so it differs from
        ' that entry only in its display string.
        items.Add(New ConversionItem(StringTable.LookupString(73572878), 0.0002908882, CType(StringTable.LookupString(73573855), Unit)))
        ' The next three factors are π / 4, π / 16 and π / 2.
        items.Add(New ConversionItem(StringTable.LookupString(73572890), 0.785398163397449, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73572911), 0.196349540849362, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73572915), 1.5707963267949, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73572930), 6.28318530717959, CType(StringTable.LookupString(73572947), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73572966), 1.5707963267949, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73572976), 6.28318530717959, Nothing))
        ' These two entries repeat the factors of the fifth and sixth entries; this one also
        ' reuses the fifth entry's Unit string.
        items.Add(New ConversionItem(StringTable.LookupString(73573255), 4.848137E-06, CType(StringTable.LookupString(73573647), Unit)))
        items.Add(New ConversionItem(StringTable.LookupString(73573267), 4.848137E-09, Nothing))
        ' The last two factors are π / 3 and π / 6.
        items.Add(New ConversionItem(StringTable.LookupString(73573300), 1.0471975511966, Nothing))
        items.Add(New ConversionItem(StringTable.LookupString(73573306), 0.523598775598299, Nothing))

        ' This constructor stops after Initialise and registers nothing with ConversionRegistry.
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
        ' Shadows hides the base Convert so this member can satisfy IConversion.Convert. The
        ' arguments and the ByRef error flag pass through to NumericalConversion.Convert
        ' unchanged.
        Return MyBase.Convert(host, data, convertFrom, convertTo, otherArgs, [error])
    End Function

    ''' <summary>The Name of the conversion.</summary>
    ''' <returns>Name as a string</returns>
    Public ReadOnly Property Name() As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73573325)
        End Get
    End Property

    ''' <summary>Provides information about the conversion (name, units and default unit)</summary>
    ''' <returns>ConversionPair structure with information about this conversion.</returns>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        GetConversionInfo = New ConversionPair

        Dim example As String = StringTable.LookupString(73573329)

        GetConversionInfo.SetSourceName(Name)
        GetConversionInfo.SetTargetName(example)
        GetConversionInfo.SetOptions(GetConvertFromList().ToList())
        ' The default is matched on the trimmed Unit name. List.Find gives Nothing when no entry
        ' matches, and SetItem then receives Nothing.
        GetConversionInfo.SetItem(GetItems().Find(Function(item) item.GetUnit().GetName().Trim() = StringTable.LookupString(73572364)))
    End Function

    ''' <summary>Returns the units that this conversion can convert from.</summary>
    ''' <returns>Array of strings containing convert from units (identical to convert to units).</returns>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(GetItems())
    End Function

    ''' <summary>Returns the units that this conversion can convert to.</summary>
    ''' <returns>Array of strings containing convert to units</returns>
    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Convert-to and convert-from always list the same units.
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
        ' Callers get Nothing here, not an empty array.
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
