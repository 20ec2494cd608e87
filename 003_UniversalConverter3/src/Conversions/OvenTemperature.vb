' Converts oven settings between three scales by table lookup, not arithmetic. The constructor
' fills an eleven-row table in which each row holds one setting written in all three scales.
' Convert finds the row whose source column equals the entered text and returns that row's target
' column as a string. GetExtraInfo lists every column of the same table, so the values shown to
' the user and the values Convert accepts come from one source. The lifecycle hooks are empty
' because the table is complete once the constructor finishes.
Namespace Conversions
<Serializable()> Public NotInheritable Class OvenTemperature : Inherits NonNumericalConversion : Implements IConversion
    ''' <summary>
    ''' Holds one oven setting as three display strings, Celsius, Fahrenheit and gas mark, kept as
    ''' text so Convert can match them exactly.
    ''' </summary>
    Private Structure OvenTemp
        Private _Celsius As String
        Private _Fahrenheit As String
        Private _GasMark As String
        Public Sub New(ByVal Celsius As String, ByVal Fahrenheit As String, ByVal GasMark As String)
            SetCelsius(Celsius)
            SetFahrenheit(Fahrenheit)
            SetGasMark(GasMark)
        End Sub
        Public Function GetCelsius() As String
            Return _Celsius
        End Function
        Public Sub SetCelsius(ByVal Val As String)
            _Celsius = Val
        End Sub
        Public Function GetFahrenheit() As String
            Return _Fahrenheit
        End Function
        Public Sub SetFahrenheit(ByVal Val As String)
            _Fahrenheit = Val
        End Sub
        Public Function GetGasMark() As String
            Return _GasMark
        End Function
        Public Sub SetGasMark(ByVal Val As String)
            _GasMark = Val
        End Sub
    End Structure

    ''' <summary>
    ''' Row order matters: Convert returns the first row that matches, and GetExtraInfo lists each
    ''' column in this order.
    ''' </summary>
    Private tempList As New List(Of OvenTemp)

    Public Sub New()
        MyBase.New
        ' Registers three conversion items with the base class. Convert tells the scales apart by
        ' comparing the chosen names with other string-table entries, not with these items.
        SetConversionFromList(New List(Of ConversionItem) From {
            New ConversionItem(StringTable.LookupString(73635172), -1, Nothing),
            New ConversionItem(StringTable.LookupString(73635185), -1, Nothing),
            New ConversionItem(StringTable.LookupString(73634441), -1, Nothing)})
        ' Each row passes Celsius, Fahrenheit and gas mark in that order, as the OvenTemp
        ' constructor expects. A value repeated within one column makes every later row with that
        ' value unreachable from that scale.
        tempList.Add(New OvenTemp(StringTable.LookupString(73634456), StringTable.LookupString(73634466), StringTable.LookupString(73591375)))
        tempList.Add(New OvenTemp(StringTable.LookupString(73634484), StringTable.LookupString(73634494), StringTable.LookupString(73591356)))
        tempList.Add(New OvenTemp(StringTable.LookupString(73634496), StringTable.LookupString(73634506), StringTable.LookupString(73634524)))
        tempList.Add(New OvenTemp(StringTable.LookupString(73634532), StringTable.LookupString(73634542), StringTable.LookupString(73634544)))
        tempList.Add(New OvenTemp(StringTable.LookupString(73634552), StringTable.LookupString(73634306), StringTable.LookupString(73634324)))
        tempList.Add(New OvenTemp(StringTable.LookupString(73634332), StringTable.LookupString(73634342), StringTable.LookupString(73634344)))
        tempList.Add(New OvenTemp(StringTable.LookupString(73634352), StringTable.LookupString(73634362), StringTable.LookupString(73634380)))
        tempList.Add(New OvenTemp(StringTable.LookupString(73634388), StringTable.LookupString(73634398), StringTable.LookupString(73634400)))
        tempList.Add(New OvenTemp(StringTable.LookupString(73634408), StringTable.LookupString(73634418), StringTable.LookupString(73634692)))
        tempList.Add(New OvenTemp(StringTable.LookupString(73634700), StringTable.LookupString(73634710), StringTable.LookupString(73634712)))
        tempList.Add(New OvenTemp(StringTable.LookupString(73634720), StringTable.LookupString(73634730), StringTable.LookupString(73634748)))
    End Sub

    ''' <summary>
    ''' Val, FromTemp and ToTemp must all be strings. OtherVal is not used, which fits
    ''' DefineOtherArgs defining no extra arguments.
    ''' </summary>
    Public Function Convert(ByVal ConversionControl As IConversionHost, ByVal Val As Object, ByVal FromTemp As Object, ByVal ToTemp As Object, ByVal OtherVal() As Object, ByRef UserCancelled As Boolean) As ConversionResult Implements IConversion.Convert
        Dim FromText As String = String.Empty
        Dim ToText As String = String.Empty
        Dim ValText As String = String.Empty
        Dim InputResult As String = String.Empty
        ' The three casts share one handler, so a failure in any of them abandons the whole
        ' conversion.
        Try
            FromText = CType(FromTemp, String)
            ToText = CType(ToTemp, String)
            ValText = CType(Val, String)
        Catch ex As InvalidCastException
            ' A non-string argument is reported as an invalid entry, and the call returns Nothing
            ' marked as cancelled.
            ConversionControl.ShowInvalidEntryError(Me)
            UserCancelled = True
            Return Nothing
        Catch ex As Exception
            ' Any other failure goes to the shared error reporter with the same cancelled, empty
            ' outcome.
            ErrorReporter.ShowError(Me, ex)
            UserCancelled = True
            Return Nothing
        End Try

        ' These four replacements rewrite alternative spellings into the exact strings stored as
        ' the gas marks of the first two rows, so those entries can match the table.
        ValText = ValText.Replace(StringTable.LookupString(73634756), StringTable.LookupString(73591356))
        ValText = ValText.Replace(StringTable.LookupString(73634766), StringTable.LookupString(73591375))
        ValText = ValText.Replace(StringTable.LookupString(73591415), StringTable.LookupString(73591356))
        ValText = ValText.Replace(StringTable.LookupString(73591423), StringTable.LookupString(73591375))

        ' The source name picks the column to search: one lowered name selects Celsius, a second
        ' selects Fahrenheit, and anything else falls to gas mark. The target name picks the
        ' output column the same way. The table value is lowered but ValText is not, so ValText
        ' must equal the lowered entry exactly. For example, text equal to the third row's
        ' Fahrenheit entry, with Celsius as the target, yields the third row's Celsius string.
        Dim RequestedTemp = From TempsearchPass In tempList Where (If(FromText.ToLower = StringTable.LookupString(73635127), TempsearchPass.GetCelsius.ToLower, If(FromText.ToLower = StringTable.LookupString(73635148), TempsearchPass.GetFahrenheit.ToLower, TempsearchPass.GetGasMark.ToLower)) = ValText) Select (If(ToText.ToLower = StringTable.LookupString(73635127), TempsearchPass.GetCelsius, If(ToText.ToLower = StringTable.LookupString(73635148), TempsearchPass.GetFahrenheit, TempsearchPass.GetGasMark)))

        ' With no matching row, the user gets a warning, the call is flagged as cancelled, and it
        ' returns an empty result rather than Nothing.
        If RequestedTemp.Count = 0 Then
            ConversionControl.ShowFeedback(StringTable.LookupString(73634769), StringTable.LookupString(73568125), IConversionHost.FeedbackCallback.WarningFeedback)
            UserCancelled = True
            Return New ConversionResult(Nothing, Nothing)
        End If
        ' Count and the index each run the query over the table again; the first matching row in
        ' tempList order wins.
        Return New ConversionResult(RequestedTemp(0), Nothing)
    End Function

    Public ReadOnly Property Name() As String Implements IConversion.Name
        Get
            Return (StringTable.LookupString(73634645))
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim Info As New ConversionPair
        ' The source name is this conversion's Name, and the target name comes from a separate
        ' string-table entry.
        Dim TT As String = StringTable.LookupString(73634668)
        Info.SetSourceName(Name)
        Info.SetTargetName(TT)
        Info.SetOptions(GetConvertFromList.ToList)
        Return Info
    End Function

    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(GetItems())
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Any scale converts to any other, so the target list is the same as the source list.
        Return GetConvertFromList()
    End Function
    ''' <summary>
    ''' Nothing to prepare, because the constructor already built the table.
    ''' </summary>
    Public Sub Initialize(ByRef ConversionControl As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
        Get
            ' Joins three labelled lists, one per column, in row order. Trim removes only commas
            ' and spaces at the ends of each joined list, not separators between the values.
            Return String.Concat({StringTable.LookupString(73634179), String.Join(StringTable.LookupString(73592470), tempList.Select(Function(Temp) Temp.GetCelsius())).Trim(","c, " "c), StringTable.LookupString(73634230), String.Join(StringTable.LookupString(73592470), tempList.Select(Function(Temp) Temp.GetFahrenheit())).Trim(","c, " "c), StringTable.LookupString(73634272), String.Join(StringTable.LookupString(73592470), tempList.Select(Function(Temp) Temp.GetGasMark())).Trim(","c, " "c)})
        End Get
    End Property

    Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
        Get
            ' Saving is supported through the host's default open and save, because both override
            ' flags return False.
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

    Public Sub BeforeSave(ByRef SENDER As ConversionRequest, ConversionControl As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal SENDER As ConversionRequest, ByVal ConversionControl As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Returning Nothing means the conversion takes no inputs beyond the value and the two scale
    ''' names.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef ConversionControl As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
