' Defines the surface-charge-density unit set as a NumericalConversion. The constructor builds a
' table of display names, factors and Unit values and stores it with SetList. The other members
' read it back through GetList. Convert forwards to the base class with the same arguments.
' GetConversionInfo uses coulomb per square meter as the default, found by unit name, with all
' display names as options. The remaining IConversion members are fixed values or empty hooks.
Imports System.Text

Namespace Conversions
<Serializable()>
Public NotInheritable Class SurfaceChargeDensity
    Inherits NumericalConversion
    Implements IConversion
    Public Sub New()
        Dim info As New List(Of ConversionItem)
        ' Coulomb per square meter is the reference, with factor 1. Each other factor is coulombs
        ' per square meter in one of that unit.
        info.Add(New ConversionItem("coulomb per square meter", 1, CType("coulomb_per_square_meter", Unit)))
        ' 1e-3 C over 1e-4 m² gives 10 C/m².
        info.Add(New ConversionItem("millicoulomb per square centimeter", 10, CType("millicoulomb_per_square_centimeter", Unit)))
        ' 1550.003100006 is 1 / 0.00064516, the number of square inches in a square meter.
        info.Add(New ConversionItem("additions charges per square inch", 1550.003100006, CType("additions_charges_per_square_inch", Unit)))
        ' 1e-6 C over 1e-4 m² gives 0.01 C/m².
        info.Add(New ConversionItem("microcoulomb per square centimeter", 0.01, CType("microcoulomb_per_square_centimeter", Unit)))
        ' A thousandth of a coulomb over one square meter gives 0.001.
        info.Add(New ConversionItem("millicoulomb per square meter", 0.001, CType("millicoulomb_per_square_meter", Unit)))
        ' 1e-6 C times 1550.0031 square inches per square meter gives about 0.00155 C/m².
        info.Add(New ConversionItem("microcoulomb per square inch", 0.0015500031000062, CType("microcoulomb_per_square_inch", Unit)))
        ' The table must be stored here, because every other member reads it through GetList.
        Me.SetList(info)
    End Sub
    Public Function Convert(initToUnit As IConversionHost, value1 As Object, value2 As Object, value3 As Object, otherArgs() As Object, ByRef usedSmallerOrLarger As Boolean) As ConversionResult Implements IConversion.Convert
        ' The ByRef flag is forwarded as is, so any value the base class sets comes back to the
        ' caller.
        Return MyBase.Convert(initToUnit, value1, value2, value3, otherArgs, usedSmallerOrLarger)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return "Surface Charge Density"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim info As New ConversionPair
        Dim defaultUnit As String = "coulomb_per_square_meter"
        info.SetSourceName(Name)
        info.SetTargetName(defaultUnit)
        info.SetOptions(GetConvertFromList.ToList)
        ' List.Find yields the first entry whose trimmed unit name equals this literal, or Nothing
        ' if there is none. The literal must match the Unit passed for the reference entry above.
        info.SetItem(Me.GetList.Find(Function(k As ConversionItem) k.GetUnit.GetName.Trim = "coulomb_per_square_meter"))
        Return info
    End Function

    Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(GetList)
    End Function

    Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' The same names serve as source and target, so conversions work in both directions across
        ' the whole table.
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
        ' Returns Nothing, not an empty array, so callers must check for Nothing before using the
        ' result.
        Return Nothing
    End Function
    Public Sub DeInitialize(ByRef Action As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
