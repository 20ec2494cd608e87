' Builds an eight-entry ConversionItem table and assigns it to Items, with no ConversionRegistry
' call, so this table is not registered as a source or target. Convert delegates to
' NumericalConversion unchanged. Both unit lists are built from Items through BuildDisplayNames,
' and GetConversionInfo picks its default entry by unit name. The remaining members return
' constants.
Namespace Conversions
''' <summary>
''' Serializable requires Items and its entries to be serializable.
''' </summary>
<Serializable()> _
Public NotInheritable Class ElectricResistivity
    Inherits NumericalConversion
    Implements IConversion

    Public Sub New()
        MyBase.New()
        Dim list As New List(Of ConversionItem)
        list.Add(New ConversionItem(StringTable.LookupString(73536967), 1.0, StringTable.LookupString(73536983)))
        ' The second and third entries have factors 0.01 and 0.0254.
        list.Add(New ConversionItem(StringTable.LookupString(73536998), 0.01, StringTable.LookupString(73537011)))
        list.Add(New ConversionItem(StringTable.LookupString(73536780), 0.0254, StringTable.LookupString(73536787)))
        ' 0.00000001 is 0.01 × 1e-6, so this entry stands to the second entry in the same ratio as
        ' the next entry stands to the third.
        list.Add(New ConversionItem(StringTable.LookupString(73536812), 0.00000001, StringTable.LookupString(73536837)))
        ' 0.0000000254 is 0.0254 × 1e-6.
        list.Add(New ConversionItem(StringTable.LookupString(73536848), 0.0000000254, StringTable.LookupString(73536867)))
        ' 0.00000000001 is 1e-11.
        list.Add(New ConversionItem(StringTable.LookupString(73536894), 0.00000000001, StringTable.LookupString(73536149)))
        ' 8.98752432401558E+09 is written in exponent form and is about 8.99e9, the largest factor
        ' in the table.
        list.Add(New ConversionItem(StringTable.LookupString(73536162), 8.98752432401558E+09, StringTable.LookupString(73536187)))
        list.Add(New ConversionItem(StringTable.LookupString(73536208), 0.000000001662426, StringTable.LookupString(73536244)))

        ' Items is the only state the constructor sets up.
        Me.Items = list
    End Sub


    Public Overloads Function Convert(ByVal host As IConversionHost, ByVal data As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal otherArgs As Object(), ByRef err As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(host, data, convertFrom, convertTo, otherArgs, err)
    End Function


    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73536031)
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim r As New ConversionPair
        Dim desc As String = StringTable.LookupString(73536050)
        r.SetSourceName(Name)
        r.SetTargetName(desc)
        r.SetOptions(GetConvertFromList().ToList())
        ' Find returns Nothing if no entry's trimmed unit name equals the looked-up string, and
        ' SetItem then receives Nothing.
        r.SetItem(Items.Find(Function(c) c.GetUnit().GetName().Trim() = StringTable.LookupString(73535718)))
        Return r
    End Function

    ''' <summary>
    ''' Rebuilt from Items each time it is called.
    ''' </summary>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(Items)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Both directions offer the same entries.
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Items is complete once the constructor has run, so Initialize has nothing to do.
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
    ''' request is ByRef but is not changed here.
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
    ''' Returns Nothing rather than an empty array, so callers must test for Nothing first.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class

End Namespace
