' Defines the surface-tension (force per length) unit set as a NumericalConversion. The
' constructor fills a table of display names, factors and Unit values, stores it with SetList, and
' then passes the stored list to ConversionRegistry.MoveToFirst. Convert hands its arguments to
' the base class unchanged. GetConversionInfo uses newton per meter as the default, found by unit
' name. Both choice lists are built from the same display names. The remaining IConversion members
' are fixed answers or empty hooks.
Imports System.Text

Namespace Conversions
<Serializable()>
Public NotInheritable Class SurfaceTension
    Inherits NumericalConversion
    Implements IConversion
    Public Sub New()
        Dim info As New List(Of ConversionItem)
        ' Newton per meter is the reference, with factor 1. Each other factor is newtons per meter
        ' in one of that unit.
        info.Add(New ConversionItem("newton per meter", 1, CType("newton_per_meter", Unit)))
        ' A dyne is 1e-5 N and a centimeter is 0.01 m, so one dyne per centimeter is 0.001 N/m.
        ' That is the same factor as millinewton per meter.
        info.Add(New ConversionItem("dyne per centimeter", 0.001, CType("dyne_per_centimeter", Unit)))
        ' The / operator with these integer operands yields a Double, so 1 / 1000 is 0.001 and not
        ' integer zero.
        info.Add(New ConversionItem("millinewton per meter", 1 / 1000, CType("millinewton_per_meter", Unit)))
        ' 0.001 pound-force is about 0.004448222 N. Divided by 0.3048 m, this gives about 0.014594
        ' N/m.
        info.Add(New ConversionItem("millipound-force per foot", 0.014593903, CType("millipound_force_per_foot", Unit)))
        ' A microgram-force is 1e-9 kg times 9.80665 m/s². Divided by 0.01 m, this gives
        ' 9.80665e-7 N/m.
        info.Add(New ConversionItem("microgram-force per centimeter", 0.000000980665, CType("microgram_force_per_centimeter", Unit)))
        info.Add(New ConversionItem("talanton (Greek; Attic) per centimeter", 5.443108491, CType("talanton_per_centimeter", Unit)))
        info.Add(New ConversionItem("talanton (Greek: Babylonian) per foot", 175.126835, CType("talanton_per_foot", Unit)))
        Me.SetList(info)
        ' MoveToFirst is called after SetList because it works on the list GetList returns. The
        ' entry it names is already first in the list built above.
        ConversionRegistry.MoveToFirst(GetList, {"newton per meter"})
    End Sub
    Public Function Convert(initToUnit As IConversionHost, value1 As Object, value2 As Object, value3 As Object, otherArgs() As Object, ByRef usedSmallerOrLarger As Boolean) As ConversionResult Implements IConversion.Convert
        ' The ByRef flag passes through, so any value the base class sets reaches the caller.
        Return MyBase.Convert(initToUnit, value1, value2, value3, otherArgs, usedSmallerOrLarger)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return "Surface Tension"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim info As New ConversionPair
        Dim defaultUnit As String = "newton_per_meter"
        info.SetSourceName(Name)
        info.SetTargetName(defaultUnit)
        info.SetOptions(GetConvertFromList.ToList)
        ' List.Find returns the first entry whose trimmed unit name equals the literal, or
        ' Nothing. This literal must stay equal to defaultUnit and to the reference entry's Unit.
        info.SetItem(Me.GetList.Find(Function(k As ConversionItem) k.GetUnit.GetName.Trim = "newton_per_meter"))
        Return info
    End Function

    Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(GetList)
    End Function

    Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Source and target offer the same units, so the conversion can run either way.
        Return GetConvertFromList()
    End Function

    Public Sub Initialize(ByRef Action As IConversionHost) Implements IConversion.Initialize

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

    Public Sub BeforeSave(ByRef Request As ConversionRequest, SaveAction As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(Request As ConversionRequest, SaveAction As IConversionHost) Implements IConversion.AfterOpen

    End Sub
    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        ' Returns Nothing, not an empty array, so callers must check for Nothing first.
        Return Nothing
    End Function
    Public Sub DeInitialize(ByRef Action As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
