' Defines the specific-volume (volume per mass) unit set as a NumericalConversion. The constructor
' fills a table of display names, factors and Unit values and stores it with SetList. The other
' members read that table back through GetList. Conversion is passed unchanged to the base class.
' GetConversionInfo picks cubic meter per kilogram as the default item and offers every display
' name as an option. The remaining IConversion members are fixed answers or empty hooks, so no
' setup, network access or extra arguments are involved.
Imports System.Text

Namespace Conversions
<Serializable()>
Public NotInheritable Class SpecificVolume
    Inherits NumericalConversion
    Implements IConversion
    Public Sub New()
        Dim info As New List(Of ConversionItem)
        ' Cubic meter per kilogram is the reference, with factor 1. Other factors give cubic
        ' meters per kilogram in one of that unit: per gram the mass is a thousand times smaller,
        ' so the factor is 1000.
        info.Add(New ConversionItem("cubic meter per kilogram", 1, CType("cubic_meter_per_kilogram", Unit)))
        info.Add(New ConversionItem("cubic meter per gram", 1000, CType("cubic_meter_per_gram", Unit)))
        info.Add(New ConversionItem("cubic meter per milligram", 1000000, CType("cubic_meter_per_milligram", Unit)))
        ' One milliliter is 1e-6 m³ and one gram is 1e-3 kg, so one milliliter per gram is 0.001
        ' m³/kg.
        info.Add(New ConversionItem("milliliter per gram", 0.001, CType("milliliter_per_gram", Unit)))
        info.Add(New ConversionItem("fluid ounce (U.S.) per mole", 0.028316847, CType("fluid_ounce_U_S_per_mole", Unit)))
        ' One cubic foot is about 0.0283168 m³. Divided by a pound, 0.45359237 kg, this gives
        ' about 0.062428 m³/kg.
        info.Add(New ConversionItem("cubic foot per pound", 0.06242796, CType("cubic_foot_per_pound", Unit)))
        ' One U.S. fluid ounce is about 2.95735e-5 m³. Divided by 0.45359237 kg, this gives about
        ' 6.52e-5 m³/kg.
        info.Add(New ConversionItem("fluid ounce (U.S.) per pound", 0.0000651984, CType("fluid_ounce_U_S_per_pound", Unit)))
        info.Add(New ConversionItem("fluid ounce (U.K.) per pound", 0.0000626397, CType("fluid_ounce_U_S_per_pound", Unit)))
        ' SetList has to run in the constructor, because every later member reaches the entries
        ' only through GetList.
        Me.SetList(info)
    End Sub
    Public Function Convert(initToUnit As IConversionHost, value1 As Object, value2 As Object, value3 As Object, otherArgs() As Object, ByRef usedSmallerOrLarger As Boolean) As ConversionResult Implements IConversion.Convert
        ' The ByRef flag passes straight through, so a value the base class writes to it is
        ' visible to this caller.
        Return MyBase.Convert(initToUnit, value1, value2, value3, otherArgs, usedSmallerOrLarger)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return "Specific Volume"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim info As New ConversionPair
        Dim defaultUnit As String = "cubic_meter_per_kilogram"
        info.SetSourceName(Name)
        info.SetTargetName(defaultUnit)
        info.SetOptions(GetConvertFromList.ToList)
        ' List.Find scans the stored entries for the first one whose trimmed unit name equals the
        ' literal, and yields Nothing if none matches. The literal repeats defaultUnit, so both
        ' need changing together.
        info.SetItem(Me.GetList.Find(Function(k As ConversionItem) k.GetUnit.GetName.Trim = "cubic_meter_per_kilogram"))
        Return info
    End Function

    Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(GetList)
    End Function

    Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' The target choices are the source choices, so each unit can be converted into each other
        ' one.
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
        ' Returns Nothing instead of an empty array, so callers must check for Nothing before
        ' reading a length.
        Return Nothing
    End Function
    Public Sub DeInitialize(ByRef Action As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
