' Registers ten units for the ElectricCharge conversion, marks one as the display unit, and lets
' NumericalConversion carry out every Convert call. The constructor gathers the rows, passes them
' to AddRange in one call, and only then hands harmonisedlist to ConversionRegistry. The pick
' lists and the default row in GetConversionInfo are all read from harmonisedlist. The remaining
' IConversion members return fixed values or are empty.
Namespace Conversions
''' <summary>
''' Serializable covers only inherited state, since no fields are declared here.
''' </summary>
<Serializable()> _
Public NotInheritable Class ElectricCharge
    Inherits NumericalConversion
    Implements IConversion

#Region "      Declarations"
    Public Sub New()
        Dim tmp As New List(Of ConversionItem)

        ' Factor 1.0; this row's label id is the one passed to RegisterDisplayUnits below, so the
        ' two must be changed together.
        tmp.Add(New ConversionItem(StringTable.LookupString(73540815), 1.0, CType(StringTable.LookupString(73540829), Unit)))
        ' This Unit lookup uses the same id as one of ElectricCapacitance's 1e9 rows.
        tmp.Add(New ConversionItem(StringTable.LookupString(73540838), 10.0, CType(StringTable.LookupString(73541148), Unit)))
        ' Three rows share the factor 3.335640952E-10 but each has its own label and Unit; the
        ' middle one reuses a Unit id from ElectricCapacitance.
        tmp.Add(New ConversionItem(StringTable.LookupString(73540850), 3.335640952E-10, CType(StringTable.LookupString(73540620), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73540631), 3.335640952E-10, CType(StringTable.LookupString(73541176), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73540643), 3.335640952E-10, CType(StringTable.LookupString(73540658), Unit)))
        ' 3600 and 60 differ by a factor of 60, and the row after them returns to factor 1.0, the
        ' same as the first row.
        tmp.Add(New ConversionItem(StringTable.LookupString(73540676), 3600.0, CType(StringTable.LookupString(73540694), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73540709), 60.0, CType(StringTable.LookupString(73540721), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73541004), 1.0, CType(StringTable.LookupString(73541016), Unit)))
        ' The last two factors lie about 24 orders of magnitude apart (96485.3415 against
        ' 1.60217733E-19), which a Double holds without leaving its range.
        tmp.Add(New ConversionItem(StringTable.LookupString(73541039), 96485.3415, CType(StringTable.LookupString(73541053), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73541068), 1.60217733E-19, CType(StringTable.LookupString(73541092), Unit)))

        AddRange(tmp)
        ' Runs after AddRange; the registered id is the first row's label.
        ConversionRegistry.RegisterDisplayUnits(harmonisedlist, {StringTable.LookupString(73540815)})
    End Sub

    ''' <summary>
    ''' Interface entry point that passes every argument, including the ByRef supressErrDisp,
    ''' unchanged to the base Convert.
    ''' </summary>
    Public Overloads Function Convert(ByVal parentOption As IConversionHost, ByVal userInput As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal otherArgs() As Object, ByRef supressErrDisp As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(parentOption, userInput, convertFrom, convertTo, otherArgs, supressErrDisp)
    End Function

    Public ReadOnly Property Name() As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73541101)
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim i As New ConversionPair
        Dim description As String = StringTable.LookupString(73541115)
        i.SetSourceName(Name)
        i.SetTargetName(description)
        i.SetOptions(GetConvertFromList.ToList)
        ' Returns the earliest row whose trimmed Unit name equals the looked-up string, or Nothing
        ' if no row matches.
        i.SetItem(harmonisedlist.Find(Function(item) item.GetUnit().Name.Trim = StringTable.LookupString(73540482)))
        Return i
    End Function

    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(harmonisedlist)
    End Function

    ''' <summary>
    ''' Same entries as the source list.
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
    ''' Saving is allowed, and the empty BeforeSave and AfterOpen mean no request data is changed
    ''' around it.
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
    ''' Nothing here means no extra arguments; callers must not expect an empty array.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef ParentOption As IConversionHost) Implements IConversion.DeInitialize

    End Sub

#End Region


End Class
End Namespace
