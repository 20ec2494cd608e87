' Fills an eight-entry ConversionItem table, assigns it to Items and then makes two registry
' calls. SetConvertFrom links four shared lookup keys to entries two through four, and
' SetConvertTo registers the first entry. Convert runs NumericalConversion's implementation
' unchanged, and both unit lists are built from Items by BuildDisplayNames. The remaining members
' return fixed values.
Namespace Conversions
''' <summary>
''' Serializable requires Items and everything it holds to be serializable.
''' </summary>
<Serializable()> _
Public NotInheritable Class ElectricFieldStrength
    Inherits NumericalConversion
    Implements IConversion

    Public Sub New()
        MyBase.New()
        Dim list As New List(Of ConversionItem)
        ' The first two entries share factor 1.0, and the first one's name key is the target key
        ' registered below.
        list.Add(New ConversionItem(StringTable.LookupString(73538433), 1.0, StringTable.LookupString(73538462)))
        list.Add(New ConversionItem(StringTable.LookupString(73538465), 1.0, StringTable.LookupString(73538482)))
        ' Entries two, three and four, whose name keys make up the second array of SetConvertFrom
        ' below, have factors 1.0, 100.0 and 39.37007874015748.
        list.Add(New ConversionItem(StringTable.LookupString(73538501), 100.0, StringTable.LookupString(73538515)))
        ' 39.37007874015748 equals 1 / 0.0254 to Double precision.
        list.Add(New ConversionItem(StringTable.LookupString(73538535), 39.37007874015748, StringTable.LookupString(73538551)))
        ' 39370.078740157485 is 1000 times the factor on the line above.
        list.Add(New ConversionItem(StringTable.LookupString(73538555), 39370.078740157485, StringTable.LookupString(73538314)))
        list.Add(New ConversionItem(StringTable.LookupString(73538335), 0.000001, StringTable.LookupString(73538359)))
        ' The factors on this line and the next differ by a ratio of 2.54: 11802.834645298 × 2.54
        ' ≈ 29979.2.
        list.Add(New ConversionItem(StringTable.LookupString(73538373), 29979.19999934, StringTable.LookupString(73538399)))
        list.Add(New ConversionItem(StringTable.LookupString(73538413), 11802.834645298, StringTable.LookupString(73538425)))

        ' Both registry calls read Items, so this assignment must come first.
        Me.Items = list

        ' The first array holds the same four keys as in the conductance constructor, in a
        ' different order; the second array holds the name keys of entries two, three and four.
        ConversionRegistry.SetConvertFrom(Items, {StringTable.LookupString(73540413), StringTable.LookupString(73540397), StringTable.LookupString(73540389), StringTable.LookupString(73540405)}, {StringTable.LookupString(73538465), StringTable.LookupString(73538501), StringTable.LookupString(73538535)})
        ' Only the first entry is registered as a target.
        ConversionRegistry.SetConvertTo(Items, {StringTable.LookupString(73538433)})
    End Sub


    ''' <summary>
    ''' err is ByRef, so the base's error flag reaches the caller.
    ''' </summary>
    Public Overloads Function Convert(ByVal host As IConversionHost, ByVal data As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal otherArgs As Object(), ByRef err As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(host, data, convertFrom, convertTo, otherArgs, err)
    End Function


    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73537679)
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim r As New ConversionPair
        Dim desc As String = StringTable.LookupString(73537709)
        r.SetSourceName(Name)
        r.SetTargetName(desc)
        r.SetOptions(GetConvertFromList().ToList())
        ' Find returns the first entry whose unit name matches after Trim, or Nothing when none
        ' does.
        r.SetItem(Items.Find(Function(c) c.GetUnit().GetName().Trim() = StringTable.LookupString(73537982)))
        Return r
    End Function

    ''' <summary>
    ''' Rebuilt from Items on every call.
    ''' </summary>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(Items)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Both directions share one list.
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Items already holds every entry once the constructor has run.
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
    ''' Returns Nothing, so a caller must check for it before looping over the result.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class

End Namespace
