' Registers moment of inertia units for the base class's numeric conversion: twelve entries with
' factors relative to kg*m^2 at factor 1. Mass-times-area units and
' force-times-length-times-time-squared units share this one list, so any pair of them goes
' through the same factor path. After storing the list, the constructor passes the stored copy to
' ConversionRegistry along with "kg-mol" and the two gram labels. Convert, the info builder and
' the pick lists all read that stored list.
Namespace Conversions
<Serializable()> _
Public NotInheritable Class MomentOfInertia
    Inherits NumericalConversion
    Implements IConversion


#Region "Constructor"

    Public Sub New()
        Dim con As New List(Of ConversionItem)
        con.Add(New ConversionItem("kg*m^2", 1, Unit.KiloGramMeterSqr))
        ' Worked factor: 1 g = 0.001 kg and 1 cm^2 = 0.0001 m^2, so 1 g*cm^2 = 0.0000001 kg*m^2.
        ' The g*mm^2 entry below uses 1 mm^2 = 0.000001 m^2 instead, giving 0.000000001.
        con.Add(New ConversionItem("g*cm^2", 0.0000001, Unit.GramCentimeterSqr))
        con.Add(New ConversionItem("g*mm^2", 0.000000001, Unit.GramMilliMeterSqr))
        ' 1 kgf*m*s^2 equals 9.80665 kg*m^2 through standard gravity. The gf*cm*s^2 entry scales
        ' that by 0.001 (g to kg) and 0.01 (cm to m): 9.80665 * 0.001 * 0.01 = 0.0000980665.
        con.Add(New ConversionItem("kgf*m*s^2", 9.80665, Unit.KilogramMeterSqrForce))
        con.Add(New ConversionItem("gf*cm*s^2", 0.0000980665, Unit.GramCentimeterSqrForce))
        con.Add(New ConversionItem("lbm*ft^2", 0.04214011, Unit.PoundMeterSqr))
        ' The ounce entry is the lbm*ft^2 factor split over 16 ounces: 0.04214011 / 16 =
        ' 0.00263375689. The lbm*in^2 entry below divides by the 144 square inches in a square
        ' foot: 0.04214011 / 144 = 0.000292639653.
        con.Add(New ConversionItem("oz*ft^2", 0.00263375689, Unit.OunceFootSqr))
        con.Add(New ConversionItem("lbm*in^2", 0.000292639653, Unit.PoundInchSqr))
        con.Add(New ConversionItem("lbf*ft*s^2", 1.355817962, Unit.PoundFootSecSqr))
        ' Per-inch force entries are the per-foot factor over 12: 1.355817962 / 12 = 0.11298483.
        con.Add(New ConversionItem("lbf*in*s^2", 0.11298483, Unit.PoundfInchSecSqr))
        ' The ozf entries are the lbf entries over 16: 0.11298483 / 16 = 0.007061552 here, and
        ' 1.355817962 / 16 = 0.0847386 on the next line.
        con.Add(New ConversionItem("ozf*in*s^2", 0.007061552, Unit.OzfInchSecSqr))
        con.Add(New ConversionItem("ozf*ft*s^2", 0.0847386, Unit.OzfFootInchSecSqr))
        MyBase.SetUnitList(con)
        Dim unitList As List(Of ConversionItem) = MyBase.GetUnitList
        ' The registry call works on the list read back after SetUnitList, so it only sees entries
        ' already stored.
        ConversionRegistry.Prefix_Denominator(unitList, New String() {"kg-mol"}, New String() {"g*cm^2", "g*mm^2"})
    End Sub

#End Region

    Public Overloads Function Convert(ByVal host As IConversionHost, ByVal dataIn As Object, ByVal fromU As Object, ByVal toU As Object, ByVal otherinfo() As Object, ByRef hasErrors As Boolean) As ConversionResult Implements IConversion.Convert
        ' Passes every argument on unchanged to the base class, which works from the stored unit
        ' list.
        Return MyBase.Convert(host, dataIn, fromU, toU, otherinfo, hasErrors)
    End Function

    Public ReadOnly Property Name As String Implements Conversions.IConversion.Name
        Get
            Return "Moment of Inertia"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim res As New ConversionPair
        Dim info As String = "The moment of inertia is a physical quantity which is defined as the second moment of mass with respect to distance from an axis. This is used to define the torque which provides behaviours in line with Newton’s second law of motion for rotating bodies."
        res.SetSourceName(Name)
        res.SetTargetName(info)
        res.SetOptions(GetConvertFromList.ToList)
        ' List.Find returns the first match. Only the factor-1 entry listed first is labelled
        ' "kg*m^2", so this always picks it.
        Dim def As ConversionItem = MyBase.GetUnitList.Find( _
            Function(i As ConversionItem) i.GetUnit.ToUnitString.Trim = "kg*m^2")
        res.SetItem(def)
        Return res
    End Function

    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(MyBase.GetUnitList)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Returning the from list makes both pick lists identical.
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
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
