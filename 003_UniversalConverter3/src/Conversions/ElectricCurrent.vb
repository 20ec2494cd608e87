' Builds a six-entry ConversionItem table and assigns it to Items, then registers two of the
' entries with ConversionRegistry.SetConvertTo. Conversion itself runs in
' NumericalConversion.Convert, which this class calls unchanged. Both the from-list and the
' to-list come from Items through BuildDisplayNames, and GetConversionInfo picks its default item
' by unit name. The remaining members return constants.
Namespace Conversions
''' <summary>
''' Serialization of an instance succeeds only if Items and its entries are serializable too.
''' </summary>
<Serializable()> _
Public NotInheritable Class ElectricCurrent
    Inherits NumericalConversion
    Implements IConversion

    Public Sub New()
        MyBase.New()
        Dim list As New List(Of ConversionItem)
        ' This entry is one of the two SetConvertTo registers below.
        list.Add(New ConversionItem(StringTable.LookupString(73539535), 1.0, StringTable.LookupString(73539548)))
        ' Entries two, three and four all carry factor 10.0 and differ only in name and unit key.
        list.Add(New ConversionItem(StringTable.LookupString(73539557), 10.0, StringTable.LookupString(73539572)))
        list.Add(New ConversionItem(StringTable.LookupString(73539583), 10.0, StringTable.LookupString(73539330)))
        ' The unit key 73541148 is also passed by entries in the potential and resistance tables.
        list.Add(New ConversionItem(StringTable.LookupString(73539348), 10.0, StringTable.LookupString(73541148)))
        ' Entries five and six share the same factor, and this entry's unit key 73541176 is reused
        ' in other tables as well.
        list.Add(New ConversionItem(StringTable.LookupString(73539361), 3.335641000000048E-10, StringTable.LookupString(73541176)))
        list.Add(New ConversionItem(StringTable.LookupString(73539390), 3.335641000000048E-10, StringTable.LookupString(73539407)))

        ' SetConvertTo reads Items, so it must run after this assignment.
        Me.Items = list

        ' The two keys are the name keys of the first and third entries, so those two are
        ' registered and the rest are not.
        ConversionRegistry.SetConvertTo(Items, {StringTable.LookupString(73539535), StringTable.LookupString(73539583)})
    End Sub


    ''' <summary>
    ''' err is passed ByRef, so the base's error flag passes back to the caller unchanged.
    ''' </summary>
    Public Overloads Function Convert(ByVal host As IConversionHost, ByVal data As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal otherArgs As Object(), ByRef err As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(host, data, convertFrom, convertTo, otherArgs, err)
    End Function


    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73539410)
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim r As New ConversionPair
        Dim desc As String = StringTable.LookupString(73539433)
        r.SetSourceName(Name)
        r.SetTargetName(desc)
        r.SetOptions(GetConvertFromList().ToList())
        ' Find yields the first entry whose unit name equals the looked-up string after Trim, or
        ' Nothing when none matches.
        r.SetItem(Items.Find(Function(c) c.GetUnit().GetName().Trim() = StringTable.LookupString(73538997)))
        Return r
    End Function

    ''' <summary>
    ''' Rebuilt from Items on every call, so entries added in the constructor appear here with no
    ''' further change.
    ''' </summary>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(Items)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Both directions return the same list.
        Return GetConvertFromList()
    End Function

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
    ''' Nothing is returned, so a caller must test for it before looping over the result.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    ''' <summary>
    ''' Nothing was acquired in Initialize, so there is nothing to release here.
    ''' </summary>
    Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class

End Namespace
