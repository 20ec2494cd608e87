' Defines the speed unit set on top of NumericalConversion. The constructor lists ordinary units,
' each with a Unit value, followed by named reference speeds that carry Nothing in place of a
' Unit. The list is stored with SetList, and ConversionRegistry.MoveToFirst then runs on the
' stored list. Conversion is delegated to the base class unchanged. GetConversionInfo looks up
' meter per second by unit name for the default item, and both choice lists come from the same
' display names. The other IConversion members return constants or do nothing.
Imports System.Text

Namespace Conversions
<Serializable()>
Public NotInheritable Class SpeedVelocity
    Inherits NumericalConversion
    Implements IConversion
    Public Sub New()
        Dim info As New List(Of ConversionItem)
        ' Meter per second is the reference, with factor 1. Each other factor is the number of
        ' meters per second in one of that unit.
        info.Add(New ConversionItem("meter per second", 1, CType("meter_per_second", Unit)))
        ' An angstrom is 1e-10 m and a femtosecond 1e-15 s, giving 1e5 m/s. The per-hour and
        ' per-minute entries divide 1e-10 by 3600 and 60, giving about 2.78e-14 and 1.67e-12.
        info.Add(New ConversionItem("angstrom per femtosecond", 100000, CType("angstrom_per_femtosecond", Unit)))
        info.Add(New ConversionItem("angstrom per hour", 2.7777777777777777E-14, CType("angstrom_per_hour", Unit)))
        info.Add(New ConversionItem("angstrom per minute", 1.6666666666666667E-12, CType("angstrom_per_minute", Unit)))
        info.Add(New ConversionItem("angstrom per second", 1.0E-10, CType("angstrom_per_second", Unit)))
        ' One astronomical unit, 149597870700 m, divided by 86400 s gives about 1731456.84 m/s.
        ' The hour and minute entries divide by 3600 and 60 instead.
        info.Add(New ConversionItem("astronomical unit per day", 1731456.8368055555, CType("astronomical_unit_per_day", Unit)))
        info.Add(New ConversionItem("astronomical unit per hour", 41554964.083333333, CType("astronomical_unit_per_hour", Unit)))
        info.Add(New ConversionItem("astronomical unit per minute", 2493297845, CType("astronomical_unit_per_minute", Unit)))
        ' 0.01 m over 1e-15 s is 1e13 m/s. Over an hour instead, 0.01 / 3600 is about 2.78e-6.
        info.Add(New ConversionItem("centimeter per femtosecond", 1.0E+13, CType("centimeter_per_femtosecond", Unit)))
        info.Add(New ConversionItem("centimeter per hour", 2.7777777777777777E-06, CType("centimeter_per_hour", Unit)))
        ' An international knot is 1852 m per 3600 s, which is about 0.514444 m/s.
        info.Add(New ConversionItem("knot (international)", 0.5144444444444445, CType("knot_international", Unit)))
        info.Add(New ConversionItem("knot (U.S. survey)", 0.5147733333333333, CType("knot_U_S_survey", Unit)))
        ' Mach is stored as a fixed 340.29 m/s, so it does not change with any other input.
        info.Add(New ConversionItem("mach (SI standard)", 340.29, CType("mach_SI_standard", Unit)))
        ' A foot is 0.3048 m, so per hour it is 0.3048 / 3600 ≈ 8.4667e-5, per minute 0.3048 / 60
        ' = 0.00508, and per second 0.3048.
        info.Add(New ConversionItem("foot per hour", 8.4666666666666666E-05, CType("foot_per_hour", Unit)))
        info.Add(New ConversionItem("foot per minute", 0.00508, CType("foot_per_minute", Unit)))
        info.Add(New ConversionItem("foot per second", 0.3048, CType("foot_per_second", Unit)))
        ' A furlong is 201.168 m and a fortnight is 1209600 s, so one furlong per fortnight is
        ' about 1.66310e-4 m/s. The hour, minute and second entries divide by 3600, 60 and 1.
        info.Add(New ConversionItem("furlong per fortnight", 0.00016630952380952381, CType("furlong_per_fortnight", Unit)))
        info.Add(New ConversionItem("furlong per hour", 0.05588, CType("furlong_per_hour", Unit)))
        info.Add(New ConversionItem("furlong per minute", 3.3528, CType("furlong_per_minute", Unit)))
        info.Add(New ConversionItem("furlong per second", 201.168, CType("furlong_per_second", Unit)))
        ' 1000 m over 3600 s is about 0.277778 m/s.
        info.Add(New ConversionItem("kilometer per hour", 0.2777777777777778, CType("kilometer_per_hour", Unit)))
        info.Add(New ConversionItem("kilometer per second", 1000, CType("kilometer_per_second", Unit)))
        ' 1609.344 m over 3600 s is 0.44704 m/s. The per-minute and per-second entries divide by
        ' 60 and 1.
        info.Add(New ConversionItem("mile per hour (U.S. survey)", 0.44704, CType("mile_per_hour_U_S_survey", Unit)))
        info.Add(New ConversionItem("mile per minute (U.S. survey)", 26.8224, CType("mile_per_minute_U_S_survey", Unit)))
        info.Add(New ConversionItem("mile per second (U.S. survey)", 1609.344, CType("mile_per_second_U_S_survey", Unit)))
        ' A millimeter is 0.001 m, so per hour, minute and second the factors are 0.001 divided by
        ' 3600, 60 and 1.
        info.Add(New ConversionItem("millimeter per hour", 2.7777777777777776E-07, CType("millimeter_per_hour", Unit)))
        info.Add(New ConversionItem("millimeter per minute", 1.6666666666666667E-05, CType("millimeter_per_minute", Unit)))
        info.Add(New ConversionItem("millimeter per second", 0.001, CType("millimeter_per_second", Unit)))
        ' A nanometer is 1e-9 m, so per hour 1e-9 / 3600 ≈ 2.78e-13, and per minute 1e-9 / 60 ≈
        ' 1.67e-11.
        info.Add(New ConversionItem("nanometer per hour", 2.7777777777777777E-13, CType("nanometer_per_hour", Unit)))
        info.Add(New ConversionItem("nanometer per minute", 1.6666666666666667E-11, CType("nanometer_per_minute", Unit)))
        ' These entries pass Nothing as their Unit. The Find predicate in GetConversionInfo calls
        ' GetName on each entry's unit in list order until one matches. If GetUnit hands back this
        ' Nothing, the lookup is only safe while meter per second stays ahead of these entries.
        info.Add(New ConversionItem("speed of light in vacuum", 2.99792458E+08, Nothing))
        info.Add(New ConversionItem("first cosmic velocity", 7900, Nothing))
        info.Add(New ConversionItem("earth's escape velocity", 11200, Nothing))
        info.Add(New ConversionItem("sun's escape velocity", 16670, Nothing))
        info.Add(New ConversionItem("galaxy rotation velocity (center)", 29765, Nothing))
        info.Add(New ConversionItem("galaxy rotation velocity (outer)", 1482.7, Nothing))
        info.Add(New ConversionItem("galaxy rotation velocity (edge)", 1521.6, Nothing))
        info.Add(New ConversionItem("meter per tick", 343.6, Nothing))
        info.Add(New ConversionItem("foot per tick", 295.0464, Nothing))
        info.Add(New ConversionItem("knot per tick", 0.5144444444444445, Nothing))
        Me.SetList(info)
        ' MoveToFirst runs after SetList because it is given the stored list from GetList. The
        ' entry it names is already at index 0 in the list built above.
        ConversionRegistry.MoveToFirst(GetList, {"meter per second"})
    End Sub
    Public Function Convert(initToUnit As IConversionHost, value1 As Object, value2 As Object, value3 As Object, otherArgs() As Object, ByRef usedSmallerOrLarger As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(initToUnit, value1, value2, value3, otherArgs, usedSmallerOrLarger)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return "Speed/Velocity"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim info As New ConversionPair
        Dim defaultUnit As String = "meter_per_second"
        info.SetSourceName(Name)
        info.SetTargetName(defaultUnit)
        info.SetOptions(GetConvertFromList.ToList)
        ' List.Find returns the first entry whose trimmed unit name matches, or Nothing if none
        ' does. Because the match sits at the front of the list, later entries are never tested.
        info.SetItem(Me.GetList.Find(Function(k As ConversionItem) k.GetUnit.GetName.Trim = "meter_per_second"))
        Return info
    End Function

    Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(GetList)
    End Function

    Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' The target list reuses the source names, so the reference speeds can be chosen on either
        ' side.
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
        ' Nothing is returned, not an empty array, so a caller must test for Nothing before
        ' reading its Length.
        Return Nothing
    End Function
    Public Sub DeInitialize(ByRef Action As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
