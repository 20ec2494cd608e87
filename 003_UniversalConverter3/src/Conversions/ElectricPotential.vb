' Builds a nine-entry ConversionItem table and assigns it to Items, then registers the first entry
' through SetConvertTo and entries six through nine through SetConvertFrom. Unlike the other
' constructors here, the target registration runs first, but both calls come after Items is set.
' Convert runs NumericalConversion's code unchanged, and both unit lists come from Items through
' BuildDisplayNames. The remaining members return constants.
Namespace Conversions
''' <summary>
''' Serializable requires Items and its entries to be serializable as well.
''' </summary>
<Serializable()> _
Public NotInheritable Class ElectricPotential
    Inherits NumericalConversion
    Implements IConversion

    Public Sub New()
        MyBase.New()
        Dim list As New List(Of ConversionItem)
        ' This entry's name key is the single target key registered below.
        list.Add(New ConversionItem(StringTable.LookupString(73537984), 1.0, StringTable.LookupString(73537995)))
        ' The second and third entries share factor 0.00000001 (1e-8).
        list.Add(New ConversionItem(StringTable.LookupString(73538012), 0.00000001, StringTable.LookupString(73538017)))
        ' The unit key 73541148 is also used by entries in the current and resistance tables.
        list.Add(New ConversionItem(StringTable.LookupString(73538036), 0.00000001, StringTable.LookupString(73541148)))
        ' The fourth and fifth entries share 299.792458, and this entry's unit key 73541176 also
        ' appears in other tables.
        list.Add(New ConversionItem(StringTable.LookupString(73537812), 299.792458, StringTable.LookupString(73541176)))
        list.Add(New ConversionItem(StringTable.LookupString(73537844), 299.792458, StringTable.LookupString(73537851)))
        ' Entries six through nine have factors 1.0, 1000.0, 0.001 and 0.000001, one step of 1000
        ' apart from 1.0 each time, and their name keys are the second array of SetConvertFrom.
        list.Add(New ConversionItem(StringTable.LookupString(73537870), 1.0, StringTable.LookupString(73537880)))

        list.Add(New ConversionItem(StringTable.LookupString(73537891), 1000.0, StringTable.LookupString(73537914)))
        list.Add(New ConversionItem(StringTable.LookupString(73537166), 0.001, StringTable.LookupString(73537188)))
        list.Add(New ConversionItem(StringTable.LookupString(73537192), 0.000001, StringTable.LookupString(73537222)))


        ' Both registry calls receive Items, so they must follow this line.
        Me.Items = list

        ConversionRegistry.SetConvertTo(Items, {StringTable.LookupString(73537984)})
        ' The first array holds two of the four shared keys that the conductance and
        ' field-strength constructors also pass.
        ConversionRegistry.SetConvertFrom(Items, {StringTable.LookupString(73540397), StringTable.LookupString(73540413)}, {StringTable.LookupString(73537870), StringTable.LookupString(73537891), StringTable.LookupString(73537166), StringTable.LookupString(73537192)})
    End Sub


    ''' <summary>
    ''' err is ByRef, so the base's error flag returns to the caller.
    ''' </summary>
    Public Overloads Function Convert(ByVal host As IConversionHost, ByVal data As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal otherArgs As Object(), ByRef err As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(host, data, convertFrom, convertTo, otherArgs, err)
    End Function


    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73537226)
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim r As New ConversionPair
        Dim desc As String = StringTable.LookupString(73537251)
        r.SetSourceName(Name)
        r.SetTargetName(desc)
        r.SetOptions(GetConvertFromList().ToList())
        ' Find returns Nothing when no entry's trimmed unit name equals the looked-up string.
        r.SetItem(Items.Find(Function(c) c.GetUnit().GetName().Trim() = StringTable.LookupString(73537335)))
        Return r
    End Function

    ''' <summary>
    ''' Rebuilt from Items on every call, so every entry in the constructor appears here.
    ''' </summary>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(Items)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Both directions share the same entries.
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Setup all happens in the constructor, so Initialize leaves host as it is.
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
    ''' Nothing is returned, not an empty array, so callers must test for it.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class

End Namespace
