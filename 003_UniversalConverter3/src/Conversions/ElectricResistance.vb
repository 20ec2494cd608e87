' Builds an eight-entry ConversionItem table, assigns it to Items and then links the first entry
' as a source target of two shared keys through ConversionRegistry.SetConvertFrom. No SetConvertTo
' call is made here. Convert passes straight to NumericalConversion, and both unit lists are built
' from Items by BuildDisplayNames. The other members return constants or do nothing.
Namespace Conversions
''' <summary>
''' Serializable requires Items and all its entries to be serializable too.
''' </summary>
<Serializable()> _
Public NotInheritable Class ElectricResistance
    Inherits NumericalConversion
    Implements IConversion

    Public Sub New()
        MyBase.New()
        Dim list As New List(Of ConversionItem)
        ' The first three entries all carry factor 1.0, and the first one's name key is the one
        ' passed to SetConvertFrom below.
        list.Add(New ConversionItem(StringTable.LookupString(73537343), 1.0, StringTable.LookupString(73537345)))
        list.Add(New ConversionItem(StringTable.LookupString(73537364), 1.0, StringTable.LookupString(73537382)))
        list.Add(New ConversionItem(StringTable.LookupString(73537385), 1.0, StringTable.LookupString(73536642)))
        ' The fourth and sixth entries share 0.000000001 (1e-9), and the fifth and seventh share
        ' 898755200000.0.
        list.Add(New ConversionItem(StringTable.LookupString(73536661), 0.000000001, StringTable.LookupString(73536665)))
        list.Add(New ConversionItem(StringTable.LookupString(73536680), 898755200000.0, StringTable.LookupString(73536702)))
        ' The unit key 73541148 here, and 73541176 on the next line, are the same keys the current
        ' and potential tables pass.
        list.Add(New ConversionItem(StringTable.LookupString(73536717), 0.000000001, StringTable.LookupString(73541148)))
        list.Add(New ConversionItem(StringTable.LookupString(73536741), 898755200000.0, StringTable.LookupString(73541176)))
        ' Only the last entry passes no unit; the cast types the null as Unit.
        list.Add(New ConversionItem(StringTable.LookupString(73536765), 25812.8056, CType(Nothing, Unit)))

        ' SetConvertFrom reads Items, so it must come after this assignment.
        Me.Items = list

        ' The first array holds two of the four shared keys, and the second array holds only the
        ' first entry's name key.
        ConversionRegistry.SetConvertFrom(Items, {StringTable.LookupString(73540405), StringTable.LookupString(73540389)}, {StringTable.LookupString(73537343)})

    End Sub


    ''' <summary>
    ''' err is ByRef, so the error flag set by the base reaches the caller.
    ''' </summary>
    Public Overloads Function Convert(ByVal host As IConversionHost, ByVal data As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal otherArgs As Object(), ByRef err As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(host, data, convertFrom, convertTo, otherArgs, err)
    End Function


    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73536541)
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim r As New ConversionPair
        Dim desc As String = StringTable.LookupString(73536567)
        r.SetSourceName(Name)
        r.SetTargetName(desc)
        r.SetOptions(GetConvertFromList().ToList())
        ' Find returns the first entry whose trimmed unit name matches, or Nothing if there is
        ' none.
        r.SetItem(Items.Find(Function(c) c.GetUnit().GetName().Trim() = StringTable.LookupString(73536958)))
        Return r
    End Function

    ''' <summary>
    ''' Rebuilt from Items on each call.
    ''' </summary>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(Items)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Both directions share one list.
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
    ''' Returns Nothing, so a caller must check for it before looping.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class

End Namespace
