' Builds a fixed table of seven ConversionItem entries, each a looked-up name, a Double factor and
' an optional unit, and offers it to the host through IConversion. After assigning the table to
' Items, the constructor registers some entries with ConversionRegistry. Both display lists come
' from Items through ConversionItem.BuildDisplayNames, so adding or removing an entry changes
' both. Convert hands the work to NumericalConversion, and the remaining interface members return
' constants or do nothing.
Namespace Conversions
''' <summary>
''' Serializable lets instances go through .NET serialization, which succeeds only if every field
''' reached from here, Items included, is serializable too.
''' </summary>
<Serializable()> _
Public NotInheritable Class ElectricConductance
    Inherits NumericalConversion
    Implements IConversion

    Public Sub New()
        MyBase.New()
        Dim list As New List(Of ConversionItem)
        ' The first three entries all use factor 1.0.
        list.Add(New ConversionItem(StringTable.LookupString(73540490), 1.0, StringTable.LookupString(73540504)))
        list.Add(New ConversionItem(StringTable.LookupString(73540513), 1.0, StringTable.LookupString(73540531)))
        ' CType(Nothing, Unit) passes no unit but gives the null the Unit type, so the argument
        ' binds as a Unit; entries three, four, five and seven do this, while the others pass a
        ' looked-up string.
        list.Add(New ConversionItem(StringTable.LookupString(73540550), 1.0, CType(Nothing, Unit)))
        list.Add(New ConversionItem(StringTable.LookupString(73540552), 0.000001, CType(Nothing, Unit)))
        list.Add(New ConversionItem(StringTable.LookupString(73540573), 1000000000.0, CType(Nothing, Unit)))
        list.Add(New ConversionItem(StringTable.LookupString(73540577), 1.112347052E-12, StringTable.LookupString(73540599)))
        list.Add(New ConversionItem(StringTable.LookupString(73540356), 0.00003874, CType(Nothing, Unit)))
        ' Items must be assigned before the two registry calls below, since both receive Items and
        ' would not see this list if called earlier.
        Me.Items = list

        ' The single key in the second array is the name key of the third entry, which ties that
        ' entry to the registration; the four keys in the first array also appear in other
        ' constructors in this namespace.
        ConversionRegistry.SetConvertFrom(Items, {StringTable.LookupString(73540389), StringTable.LookupString(73540397), StringTable.LookupString(73540405), StringTable.LookupString(73540413)}, {StringTable.LookupString(73540550)})
        ' Only the first entry is registered here, because its name key is the only one passed.
        ConversionRegistry.SetConvertTo(Items, {StringTable.LookupString(73540490)})

    End Sub

    ''' <summary>
    ''' Implements maps the interface member onto the inherited Convert unchanged, and because err
    ''' is ByRef the base's error flag reaches the caller.
    ''' </summary>
    Public Overloads Function Convert(ByVal host As IConversionHost, ByVal data As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal otherArgs As Object(), ByRef err As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(host, data, convertFrom, convertTo, otherArgs, err)
    End Function


    ''' <summary>
    ''' Name also serves as the source name in GetConversionInfo.
    ''' </summary>
    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73540421)
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim r As New ConversionPair
        Dim desc As String = StringTable.LookupString(73540440)
        r.SetSourceName(Name)
        r.SetTargetName(desc)
        ' ToList copies the display names, which are rebuilt from Items on every call.
        r.SetOptions(GetConvertFromList().ToList())
        ' List.Find returns the first entry whose trimmed unit name equals the looked-up string,
        ' or Nothing if no entry matches; Trim lets a padded name still match.
        r.SetItem(Items.Find(Function(c) c.GetUnit().GetName().Trim() = StringTable.LookupString(73539588)))
        Return r
    End Function

    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(Items)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Returning the from-list means both directions offer exactly the same entries.
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Items is complete once the constructor returns, so Initialize and DeInitialize leave host
    ''' untouched.
    ''' </summary>
    Public Sub Initialize(ByRef host As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            Return String.Empty
        End Get
    End Property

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

    ''' <summary>
    ''' request is ByRef but is not changed, so the caller's request stays as it was passed.
    ''' </summary>
    Public Sub BeforeSave(ByRef request As ConversionRequest, host As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(request As ConversionRequest, host As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property


    ''' <summary>
    ''' Returns Nothing rather than an empty array, so a caller must test for Nothing before reading
    ''' Length or looping.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class


End Namespace
