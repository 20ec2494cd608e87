' Defines the surface-current-density unit set on top of NumericalConversion. The constructor
' stores a table of display names, factors and Unit values with SetList. The rest of the class
' reaches that table only through GetList. Convert is a pass-through to the base class.
' GetConversionInfo selects ampere per square meter by unit name as the default and lists every
' display name as an option. The other IConversion members return fixed values or do nothing.
Imports System.Text

Namespace Conversions
<Serializable()>
Public NotInheritable Class SurfaceCurrentDensity
    Inherits NumericalConversion
    Implements IConversion
    Public Sub New()
        Dim info As New List(Of ConversionItem)
        ' Ampere per square meter is the reference, with factor 1. Each other factor is amperes
        ' per square meter in one ampere per that area.
        info.Add(New ConversionItem("ampere per square meter", 1, CType("ampere_per_square_meter", Unit)))
        ' A square meter holds 10000 square centimeters, so the factor is 1e4.
        info.Add(New ConversionItem("ampere per square centimeter", 10000, CType("ampere_per_square_centimeter", Unit)))
        ' One square inch is 0.00064516 m², and its inverse is about 1550.0031.
        info.Add(New ConversionItem("ampere per square inch", 1550.003100006, CType("ampere_per_square_inch", Unit)))
        ' A mil is 2.54e-5 m, so a square mil is 6.4516e-10 m², and its inverse is about 1.55e9.
        info.Add(New ConversionItem("ampere per square mil", 1.5500031000062E+09, CType("ampere_per_square_mil", Unit)))
        ' A point is 1/72 inch, about 3.5278e-4 m. A square point is about 1.2445e-7 m², and its
        ' inverse is about 8.035e6.
        info.Add(New ConversionItem("ampere per square point", 8035216.07, CType("ampere_per_square_point", Unit)))
        ' A square millimeter is 1e-6 m², so the factor is 1e6.
        info.Add(New ConversionItem("ampere per square millimeter", 1000000, CType("ampere_per_square_millimeter", Unit)))
        Me.SetList(info)
    End Sub
    Public Function Convert(initToUnit As IConversionHost, value1 As Object, value2 As Object, value3 As Object, otherArgs() As Object, ByRef usedSmallerOrLarger As Boolean) As ConversionResult Implements IConversion.Convert
        ' Forwards everything, and the ByRef flag carries any value set by the base class back
        ' out.
        Return MyBase.Convert(initToUnit, value1, value2, value3, otherArgs, usedSmallerOrLarger)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return "Surface Current Density"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim info As New ConversionPair
        Dim defaultUnit As String = "ampere_per_square_meter"
        info.SetSourceName(Name)
        info.SetTargetName(defaultUnit)
        info.SetOptions(GetConvertFromList.ToList)
        ' List.Find returns the first entry with a matching trimmed unit name, or Nothing. The
        ' literal must agree with the Unit of the reference entry.
        info.SetItem(Me.GetList.Find(Function(k As ConversionItem) k.GetUnit.GetName.Trim = "ampere_per_square_meter"))
        Return info
    End Function

    Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(GetList)
    End Function

    Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Sources and targets share one list, so any pair of these units can be converted.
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
        ' Nothing rather than an empty array, so a caller reading its Length must test for Nothing
        ' first.
        Return Nothing
    End Function
    Public Sub DeInitialize(ByRef Action As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
