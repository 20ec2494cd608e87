' Defines the temperature unit set on top of NumericalConversion. Celsius is the only entry given
' a plain factor. Every other scale is given a pair of functions instead. The first function takes
' a reading on that scale to Celsius, and the second takes Celsius back, so a conversion between
' two scales can pass through Celsius. The table is stored with SetList. GetConversionInfo picks
' kelvin as the default item by unit name. All other members return constants, delegate to the
' base class, or do nothing.
Imports System.Text

Namespace Conversions
<Serializable()>
Public NotInheritable Class Temperature
    Inherits NumericalConversion
    Implements IConversion
    Public Sub New()
        Dim info As New List(Of ConversionItem)
        ' Celsius alone is a plain factor. The formula entries that carry an offset cannot be
        ' written as a single multiplier.
        info.Add(New ConversionItem("celsius", 1, CType("celsius", Unit)))
        ' 212 °F gives (212 − 32) × 5/9 = 100 °C, and 100 × 1.8 + 32 gives 212 again. With integer
        ' operands the / operator yields a Double, so 5 / 9 is about 0.5556 rather than zero.
        info.Add(New ConversionItem("fahrenheit", Function(k) (k - 32) * (5 / 9), Function(k) (k * 1.8) + 32, CType("fahrenheit", Unit)))
        ' A pure offset: 300 K becomes 26.85 °C, and 26.85 + 273.15 returns 300.
        info.Add(New ConversionItem("kelvin", Function(k) k - 273.15, Function(k) k + 273.15, CType("kelvin", Unit)))
        ' 491.67 °R maps to 0 °C. Going back, (0 + 273.15) × 1.8 gives 491.67.
        info.Add(New ConversionItem("rankine", Function(k) (k - 491.67) * (5 / 9), Function(k) (k + 273.15) * 1.8, CType("rankine", Unit)))
        ' This scale runs opposite to Celsius: 0 becomes 100 °C and 150 becomes 0 °C. Going back,
        ' (100 − 0) × 3/2 gives 150.
        info.Add(New ConversionItem("delisle", Function(k) 100 - (k * (2 / 3)), Function(k) (100 - k) * (3 / 2), CType("delisle", Unit)))
        ' 33 on this scale is 100 °C. The second function multiplies by 33/100 to invert the
        ' first.
        info.Add(New ConversionItem("newton", Function(k) k * (100 / 33), Function(k) k * (33 / 100), CType("newton", Unit)))
        ' 80 becomes 100 °C. The factor 0.8 is the reciprocal of 1.25, so the pair round-trips.
        info.Add(New ConversionItem("reaumur", Function(k) k * 1.25, Function(k) k * 0.8, CType("reaumur", Unit)))
        ' 60 becomes (60 − 7.5) × 40/21 = 100 °C. Going back, 100 × 0.525 + 7.5 gives 60, since
        ' 0.525 is 21/40.
        info.Add(New ConversionItem("danish, romer", Function(k) (k - 7.5) * (40 / 21), Function(k) ((k * 0.525) + 7.5), CType("danish_romer", Unit)))
        ' The table must be stored before any member reads it through GetList.
        Me.SetList(info)
    End Sub
    Public Function Convert(initToUnit As IConversionHost, value1 As Object, value2 As Object, value3 As Object, otherArgs() As Object, ByRef usedSmallerOrLarger As Boolean) As ConversionResult Implements IConversion.Convert
        ' The ByRef flag is forwarded, so any value the base conversion sets is seen by the
        ' caller.
        Return MyBase.Convert(initToUnit, value1, value2, value3, otherArgs, usedSmallerOrLarger)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return "Temperature"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim info As New ConversionPair
        Dim defaultUnit As String = "kelvin"
        info.SetSourceName(Name)
        info.SetTargetName(defaultUnit)
        info.SetOptions(GetConvertFromList.ToList)
        ' The default item is kelvin, not the celsius reference entry. List.Find returns the first
        ' entry whose trimmed unit name matches, or Nothing if none does.
        info.SetItem(Me.GetList.Find(Function(k As ConversionItem) k.GetUnit.GetName.Trim = "kelvin"))
        Return info
    End Function

    Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(GetList)
    End Function

    Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Both sides list the same scales, so any scale can be converted into any other through
        ' Celsius.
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
