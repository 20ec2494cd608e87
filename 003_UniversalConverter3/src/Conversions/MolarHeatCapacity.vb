' Registers molar heat capacity units for the numeric conversion logic of the base class. The
' constructor builds a list of labelled entries, each carrying a factor, with J/(kg*K) at factor
' 1. It stores the list in the base and then passes the stored list to ConversionRegistry together
' with a "kg-mol" argument. Convert, the info builder and both pick lists all read that one stored
' list, so the constructor must run before any of them, and every unit added there appears in
' every one of them.
Namespace Conversions
<Serializable()> _
Public NotInheritable Class MolarHeatCapacity
    Inherits NumericalConversion
    Implements IConversion


#Region "Constructor"

    Public Sub New()
        Dim con As New List(Of ConversionItem)
        ' This entry carries factor 1. GetConversionInfo looks it up by this exact label text, so
        ' a change to the label must be made in that search too.
        con.Add(New ConversionItem("J/(kg*K)", 1, Unit.JoulePerKgKelvin))
        con.Add(New ConversionItem("Btu/(lbmol* °F)", 0.10132494, Unit.BritishThermalUnitPerPoundMoleFahrenheit))
        ' The °R entry shares the °F factor, and the °C factor is the °F factor divided by 1.8:
        ' 0.10132494 / 1.8 = 0.0562916333.
        con.Add(New ConversionItem("Btu/(lbmol* °C)", 0.0562916333, Unit.BritishThermalUnitPerPoundMoleCelcius))
        con.Add(New ConversionItem("Btu/(lbmol* °R)", 0.10132494, Unit.BritishThermalUnitPerPoundMoleRankine))
        MyBase.SetUnitList(con)

        'Also add custom for kg-mol
        Dim unitList As List(Of ConversionItem) = MyBase.GetUnitList
        ' The registry call runs on the list read back from the base after SetUnitList, so only
        ' entries already stored are visible to it; its arguments are "kg-mol" and the J/(kg*K)
        ' label.
        ConversionRegistry.Prefix_Denominator(unitList, New String() {"kg-mol"}, New String() {"J/(kg*K)"})
    End Sub

#End Region

    Public Overloads Function Convert(ByVal host As IConversionHost, ByVal dataIn As Object, ByVal fromU As Object, ByVal toU As Object, ByVal otherinfo() As Object, ByRef hasErrors As Boolean) As ConversionResult Implements IConversion.Convert
        ' Every argument is passed on unchanged, so the result is whatever the base class computes
        ' from the unit list stored in the constructor.
        Return MyBase.Convert(host, dataIn, fromU, toU, otherinfo, hasErrors)
    End Function

    Public ReadOnly Property Name As String Implements Conversions.IConversion.Name
        Get
            Return "Molar Heat Capacity"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim res As New ConversionPair
        Dim info As String = "Molar heat capacity is the heat capacity of a substance (divided by amount of the substance), defined by ""Heat capacity / amount of substance""."
        res.SetSourceName(Name)
        res.SetTargetName(info)
        res.SetOptions(GetConvertFromList.ToList)
        ' If no stored entry's trimmed unit string equals "J/(kg*K)", List.Find returns the
        ' default value of ConversionItem, and that is what SetItem receives.
        Dim def As ConversionItem = MyBase.GetUnitList.Find( _
            Function(i As ConversionItem) i.GetUnit.ToUnitString.Trim = "J/(kg*K)")
        res.SetItem(def)
        Return res
    End Function

    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(MyBase.GetUnitList)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' The to list is the from list, so any stored unit can be chosen on either side of a
        ' conversion.
        Return Me.GetConvertFromList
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

    Public Sub BeforeSave(ByRef request As ConversionRequest, ByVal host As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal request As ConversionRequest, ByVal host As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        ' Returns Nothing rather than an empty array.
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
