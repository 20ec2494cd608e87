' Holds a seven-entry ConversionItem table that the constructor fills and assigns to Items before
' registering the first entry with ConversionRegistry.SetConvertTo. No SetConvertFrom call is
' made, so only the target side is registered. Both unit lists are built from the same Items
' through BuildDisplayNames, and Convert passes straight to NumericalConversion. The other
' interface members return fixed values or do nothing.
Namespace Conversions
''' <summary>
''' Serializable requires Items and every other reachable field to be serializable for serialization
''' to succeed.
''' </summary>
<Serializable()> _
Public NotInheritable Class ElectricConductivity
    Inherits NumericalConversion
    Implements IConversion

    Public Sub New()
        MyBase.New()
        Dim list As New List(Of ConversionItem)
        ' This entry's name key is the one passed to SetConvertTo below.
        list.Add(New ConversionItem(StringTable.LookupString(73539596), 1.0, StringTable.LookupString(73539608)))

        list.Add(New ConversionItem(StringTable.LookupString(73539619), 1.0, StringTable.LookupString(73539635)))
        list.Add(New ConversionItem(StringTable.LookupString(73539648), 100.0, StringTable.LookupString(73539677)))
        ' In VB the ^ operator always yields a Double, so 10.0 ^ 9 gives 1e9 as a Double, just
        ' like the plain literals.
        list.Add(New ConversionItem(StringTable.LookupString(73539683), 10.0 ^ 9, StringTable.LookupString(73539709)))
        ' 10.0 ^ 11 is exactly 100 times the factor on the previous line.
        list.Add(New ConversionItem(StringTable.LookupString(73539980), 10.0 ^ 11, StringTable.LookupString(73539995)))
        list.Add(New ConversionItem(StringTable.LookupString(73540011), 1.112653456E-12, StringTable.LookupString(73540039)))
        ' 1.112653456E-10 is 100 times the factor above, which matches the 100 ratio between the
        ' two entries before it.
        list.Add(New ConversionItem(StringTable.LookupString(73540054), 1.112653456E-10, StringTable.LookupString(73540079)))
        ' The registry call below reads Items, so this assignment has to come first.
        Me.Items = list

        ' Only the first entry becomes a registered target; no entry is registered as a source.
        ConversionRegistry.SetConvertTo(Items, {StringTable.LookupString(73539596)})
    End Sub


    ''' <summary>
    ''' err is ByRef, so whatever error flag the base sets is returned to the caller.
    ''' </summary>
    Public Overloads Function Convert(ByVal host As IConversionHost, ByVal data As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal otherArgs As Object(), ByRef err As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(host, data, convertFrom, convertTo, otherArgs, err)
    End Function


    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73540095)
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim r As New ConversionPair
        Dim desc As String = StringTable.LookupString(73539859)
        r.SetSourceName(Name)
        r.SetTargetName(desc)
        r.SetOptions(GetConvertFromList().ToList())
        ' Find returns Nothing when no entry's trimmed unit name matches, and SetItem then
        ' receives Nothing.
        r.SetItem(Items.Find(Function(c) c.GetUnit().GetName().Trim() = StringTable.LookupString(73539525)))
        Return r
    End Function

    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(Items)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Both directions share one list, rebuilt from Items on each call.
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Nothing needs setting up here, because the constructor has already built Items.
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
    ''' Nothing is returned, not an empty array, so callers must check for it before using the
    ''' result.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class

End Namespace
