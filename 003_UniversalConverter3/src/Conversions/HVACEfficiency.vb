Namespace Conversions
''' <summary>
''' HVAC efficiency module. Btu/hr/W carries factor 1, and EER is computed by a formula.
''' </summary>
<Serializable>
Public NotInheritable Class HVACEfficiency
    Inherits NumericalConversion
    Implements IConversion

    ''' <summary>
    ''' 0.29308323563892147 equals 1 / 3.412. The EER entry passes
    ''' AddressOf a Shared function instead of a constant.
    ''' </summary>
    Public Sub New()
        ' The list order is the order GetConvertFromList hands to BuildDisplayNames, so it is also
        ' the order of the options GetConversionInfo publishes. Two entries give a numeric factor
        ' and the third gives a delegate to EER, yet all three travel to NumericalConversion
        ' through the same ConversionItem list. A new list is built in each constructor call, so
        ' each instance holds its own items.
        SetConversionItems(
            New List(Of ConversionItem) From {
                    New ConversionItem(
                        "Britich Thermal Unit per Hour (Btu/hr) per Watt",
                        1,
                        "Btu/hr/W"),
                    New ConversionItem(
                        "Watts,Watt-hour,Energy Consumption",
                        0.29308323563892147,
                        "W"),
                    New ConversionItem(
                        "Energy Efficency Ratio",
                        AddressOf EER,
                        "EER")
            })
    End Sub

    ''' <summary>
    ''' Hands the whole call to NumericalConversion.Convert and adds no handling of its own before
    ''' or after it. Because success is passed on ByRef, the caller sees whatever flag the base
    ''' class sets.
    ''' </summary>
    Public Function Convert(requestor As IConversionHost, fromScalar As Object, fromUnit As Object, toUnit As Object, ByVal otherArgs() As Object, ByRef success As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(requestor, fromScalar, fromUnit, toUnit, otherArgs, success)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            ' GetConversionInfo reads this text twice, once as the source name and once inside the
            ' XML Name attribute, so renaming it changes both.
            Return "HVAC Efficency"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        ' The pair is filled in three steps: a source name, a target name and an option list. No
        ' preselected item is set here, unlike the two heat modules.
        Dim info As New ConversionPair
        ' The fragment carries its own Category value; its Name value is taken from the Name
        ' property.
        Dim xmlContents As String = "<Conversion Category=""Power and Electricity"" Name=""" & Name & """ Populate=""SingleVariable"" Metric=""True""/>"

        info.SetSourceName(Name)
        ' The target name receives the whole XML fragment string rather than a unit name.
        info.SetTargetName(xmlContents)

        ' Options come from GetConvertFromList, so they follow the constructor's list order.
        info.SetOptions(GetConvertFromList().ToList)

        Return info
    End Function

    Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        ' Display names are rebuilt from the current item list on every call; nothing is cached.
        Return ConversionItem.BuildDisplayNames(GetConversionItems())
    End Function

    Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Returns the same names as the from-list, so both sides offer identical choices.
        Return GetConvertFromList()
    End Function

    Public Sub Initialize(ByRef RequestInitiator As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            ' An empty string means this module supplies no extra information text.
            Return ""
        End Get
    End Property

    Public ReadOnly Property SupportsSave As Boolean Implements IConversion.SupportsSave
        Get
            ' Saving is allowed. With OverrideDefaultSave False and BeforeSave empty, this class
            ' leaves the request untouched before a save.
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

    Public Sub BeforeSave(ByRef request As ConversionRequest, ByVal RequestInitiator As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal request As ConversionRequest, ByVal RequestInitiator As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        ' Returns Nothing rather than an empty array, so a caller reading this must handle a null
        ' result when no extra arguments are defined.
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef RequestInitiator As IConversionHost) Implements IConversion.DeInitialize

    End Sub

    ''' <summary>
    ''' Returns the input unchanged: an input of 2 gives 2.
    ''' value is a late-bound Object, as in the other formula functions.
    ''' </summary>
    Private Shared Function EER(value As Object) As Double
        ' CDbl applies Visual Basic conversion rules to the late-bound value. For example, Nothing
        ' gives 0, a numeric string such as "2.5" parses under the current culture to 2.5, and a
        ' non-numeric string throws InvalidCastException.
        Return CDbl(value)
    End Function
End Class
End Namespace
