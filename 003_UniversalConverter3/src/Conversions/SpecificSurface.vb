' Defines the specific-surface (area per mass) unit set on top of NumericalConversion. The
' constructor builds a table of display names, factors and Unit values and stores it with SetList,
' and the other members read it back through GetList. Convert hands its arguments straight to the
' base class. GetConversionInfo and the two choice-list functions turn the same table into the
' default target and the names a caller can pick. The remaining IConversion members return fixed
' values or do nothing, so this set asks for no setup, network access, extra arguments or save
' handling.
Imports System.Text

Namespace Conversions
<Serializable()>
Public NotInheritable Class SpecificSurface
    Inherits NumericalConversion
    Implements IConversion
    Public Sub New()
        Dim info As New List(Of ConversionItem)
        ' Square meter per kilogram is the reference, with factor 1. Each other factor is the
        ' number of square meters per kilogram in one of that unit: one square meter per gram is
        ' 1000 m²/kg, and per milligram it is 1000000.
        info.Add(New ConversionItem("square meter per kilogram", 1, CType("square_meter_per_kilogram", Unit)))
        info.Add(New ConversionItem("square meter per gram", 1000, CType("square_meter_per_gram", Unit)))
        info.Add(New ConversionItem("square meter per milligram", 1000000, CType("square_meter_per_milligram", Unit)))
        ' One square foot is 0.09290304 m² and one ounce is about 0.028349523 kg, so one square
        ' foot per ounce is about 3.27706 m²/kg. Dividing by a pound, 0.45359237 kg, instead gives
        ' about 0.204816.
        info.Add(New ConversionItem("square foot per ounce", 3.2770570, CType("square_foot_per_ounce", Unit)))
        info.Add(New ConversionItem("square foot per pound", 0.204816144, CType("square_foot_per_pound", Unit)))
        ' The table must be stored before anything calls GetList, because GetConversionInfo and
        ' both choice lists read it from there.
        Me.SetList(info)
    End Sub
    ''' <summary>
    ''' usedSmallerOrLarger is passed on ByRef, so whatever the base conversion writes to it reaches
    ''' this method's caller.
    ''' </summary>
    Public Function Convert(initToUnit As IConversionHost, value1 As Object, value2 As Object, value3 As Object, otherArgs() As Object, ByRef usedSmallerOrLarger As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(initToUnit, value1, value2, value3, otherArgs, usedSmallerOrLarger)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return "Specific Surface"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim info As New ConversionPair
        Dim defaultUnit As String = "square_meter_per_kilogram"
        info.SetSourceName(Name)
        info.SetTargetName(defaultUnit)
        info.SetOptions(GetConvertFromList.ToList)
        ' List.Find returns the first entry whose trimmed unit name equals the literal, or Nothing
        ' when none does. This string must stay in step with the Unit given to the reference entry
        ' in the constructor.
        info.SetItem(Me.GetList.Find(Function(k As ConversionItem) k.GetUnit.GetName.Trim = "square_meter_per_kilogram"))
        Return info
    End Function

    Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(GetList)
    End Function

    Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Both directions get the same names, so any unit in the table can be converted into any
        ' other.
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
        ' Nothing is returned here, not an empty array, so a caller that reads its Length must
        ' test for Nothing first.
        Return Nothing
    End Function
    Public Sub DeInitialize(ByRef Action As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
