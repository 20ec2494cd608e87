' Registers momentum flow rate units for the base class's numeric conversion: five entries with
' factors relative to kg*m^2/s^2 at factor 1. Unlike its neighbours, the constructor makes no
' registry call, so the stored list holds exactly these five entries. Convert forwards to the
' base. GetConversionInfo and both pick lists read the same stored list, so a unit added in the
' constructor appears everywhere at once.
Namespace Conversions
<Serializable()> _
Public NotInheritable Class MomentumFlowRate
    Inherits NumericalConversion
    Implements IConversion


#Region "Constructor"

    Public Sub New()
        Dim con As New List(Of ConversionItem)
        con.Add(New ConversionItem("kg*m^2/s^2", 1, Unit.KilogramMeterSqrPerSecondSqr))
        ' Worked factor: 1 lb = 0.45359237 kg and 1 ft^2 = 0.09290304 m^2, and their product is
        ' 0.0421401100938048.
        con.Add(New ConversionItem("lbm*ft^2/s^2", 0.0421401100938048, Unit.PoundMeterSqrPerSecondSqr))
        ' (1609.344 m / 3600 s)^2 = 0.44704^2 ≈ 0.199845, and multiplying by 0.45359237 kg gives
        ' about 0.0906486.
        con.Add(New ConversionItem("lbm*mi^2/hr^2", 0.0906486, Unit.PoundMilesSqrPerHourSqr))
        ' The per-second-squared factor divided by 3600^2 = 12,960,000 gives 0.0421401100938048 /
        ' 12960000 ≈ 0.0000000032515517.
        con.Add(New ConversionItem("lbm*ft^2/hr^2", 0.0000000032515517, Unit.PoundMeterSqrPerHourSqr))
        con.Add(New ConversionItem("kip/in", 0.00001, Unit.Kip_inch))
        MyBase.SetUnitList(con)
    End Sub

#End Region

    Public Overloads Function Convert(ByVal host As IConversionHost, ByVal dataIn As Object, ByVal fromU As Object, ByVal toU As Object, ByVal otherinfo() As Object, ByRef hasErrors As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(host, dataIn, fromU, toU, otherinfo, hasErrors)
    End Function

    Public ReadOnly Property Name As String Implements Conversions.IConversion.Name
        Get
            Return "Momentum Flow Rate"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim res As New ConversionPair
        Dim info As String = "The momentum flow rate is the momentum contained in a medium passing through a perpendicular cross-section in unit time."
        res.SetSourceName(Name)
        res.SetTargetName(info)
        res.SetOptions(GetConvertFromList.ToList)
        ' If no entry's trimmed unit string matches "kg*m^2/s^2", Find yields the default value of
        ' ConversionItem and SetItem receives that.
        Dim def As ConversionItem = MyBase.GetUnitList.Find(Function(i As ConversionItem) i.GetUnit.ToUnitString.Trim = "kg*m^2/s^2")
        res.SetItem(def)
        Return res
    End Function

    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(MyBase.GetUnitList)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' From and to lists are the same array contents, so any unit can be on either side.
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
