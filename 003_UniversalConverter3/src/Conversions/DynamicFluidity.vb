' Defines four units for the DynamicFluidity conversion and passes every conversion request
' straight to NumericalConversion. The source and target pick lists both come from harmonisedlist,
' and GetConversionInfo picks its default row from the same list. Unlike its sibling conversions,
' this class makes no ConversionRegistry call after AddRange.
Namespace Conversions
<Serializable()> _
Public NotInheritable Class DynamicFluidity
    Inherits NumericalConversion
    Implements IConversion

#Region "      Declarations"
    Public Sub New()
        Dim tmp As New List(Of ConversionItem)

        ' Two rows have factor 1.0, this one with a Unit and the last one with Nothing; the middle
        ' two are 100 and 0.1, which differ by a factor of 1000.
        tmp.Add(New ConversionItem(StringTable.LookupString(73542456), 1.0, CType(StringTable.LookupString(73542493), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73542506), 100.0, CType(StringTable.LookupString(73541765), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73541769), 0.1, CType(StringTable.LookupString(73541802), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73541827), 1.0, Nothing))


        ' A single AddRange call hands all four rows to the base, and no display unit is
        ' registered afterwards.
        AddRange(tmp)
    End Sub

    ''' <summary>
    ''' Interface entry point that forwards every argument, including the ByRef supressErrDisp,
    ''' straight to the base Convert.
    ''' </summary>
    Public Overloads Function Convert(ByVal parentOption As IConversionHost, ByVal userInput As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal otherArgs() As Object, ByRef supressErrDisp As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(parentOption, userInput, convertFrom, convertTo, otherArgs, supressErrDisp)
    End Function

    Public ReadOnly Property Name() As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73541845)
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim i As New ConversionPair
        Dim description As String = StringTable.LookupString(73541868)
        i.SetSourceName(Name)
        i.SetTargetName(description)
        i.SetOptions(GetConvertFromList.ToList)
        ' Find returns the first row whose trimmed Unit name equals the looked-up string, or
        ' Nothing when no row matches.
        i.SetItem(harmonisedlist.Find(Function(item) item.GetUnit().Name.Trim = StringTable.LookupString(73541249)))
        Return i
    End Function

    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(harmonisedlist)
    End Function

    ''' <summary>
    ''' Same list as the source side, so source and target choices always match.
    ''' </summary>
    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        Return GetConvertFromList()
    End Function

    Public Sub Initialize(ByRef ParentOption As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
        Get
            Return String.Empty
        End Get
    End Property

    ''' <summary>
    ''' Saving is allowed, and since BeforeSave and AfterOpen are empty, nothing is adjusted around
    ''' a save or open.
    ''' </summary>
    Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
        Get
            Return False
        End Get
    End Property

    Public Sub BeforeSave(ByRef userInput As ConversionRequest, ByVal parentOption As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal parentOption As ConversionRequest, ByVal parentForm As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property


    ''' <summary>
    ''' Nothing, not an empty array, signals that there are no extra arguments.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef ParentOption As IConversionHost) Implements IConversion.DeInitialize

    End Sub

#End Region


End Class
End Namespace
