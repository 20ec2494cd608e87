' Defines second moment of area units as factors relative to millimetres to the fourth power, and
' leaves all the arithmetic to the inherited NumericalConversion.Convert. GetConversionInfo gives
' the host the name, a short description, the unit display names and the millimetre item, which it
' finds by symbol. The remaining interface members return fixed values or are empty.
Namespace Conversions
<Serializable()>
Public NotInheritable Class SecondMomentOfArea
    Inherits NumericalConversion
    Implements Conversions.IConversion

    Public Sub New()
        ' Each factor is the unit's length in millimetres raised to the fourth power. That is 10^4
        ' for centimetres, 25.4^4 = 416231.426 for inches, and 304.8^4, about 8630974841, for
        ' feet.
        Convs = New List(Of ConversionItem) From {
            New ConversionItem("Millimetres^4", 1, "mm^4"), _
            New ConversionItem("Centimetres^4", 10000, "cm^4"), _
            New ConversionItem("Inches^4", 416231.426, "in^4"), _
            New ConversionItem("Feet^4", 8630974841, "ft^4")}
    End Sub

    ''' <summary>
    ''' Forwards every argument, including the ByRef cancel flag, to the base conversion, which does
    ''' all the work.
    ''' </summary>
    Public Overloads Function Convert(ByVal parent As IConversionHost, ByVal fromQty As Object, ByVal fromType As Object, ByVal toType As Object, ByVal other() As Object, ByRef cancel As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(parent, fromQty, fromType, toType, other, cancel)
    End Function

    Public ReadOnly Property Name() As String Implements IConversion.Name
        Get
            Return "Second Moment of Area"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim result As New ConversionPair
        Dim desc As String = "The unit m^4 is not an SI unit."

        result.SetSourceName(Name)
        result.SetTargetName(desc)
        result.SetOptions(GetConvertFromList.ToList)

        ' The lookup matches the trimmed symbol passed as the third constructor argument, so that
        ' symbol must stay "mm^4". If no item matches, Find returns Nothing, and SetItem receives
        ' Nothing.
        Dim fromItem As ConversionItem = Convs.Find(Function(z) (z.GetUnit.Symbol.Trim = "mm^4"))

        result.SetItem(fromItem)

        Return result
    End Function

    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(Convs)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Initialize, BeforeSave, AfterOpen and DeInitialize have no work to do for this conversion.
    ''' </summary>
    Public Sub Initialize(ByRef parent As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
        Get
            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
        Get
            Return False
        End Get
    End Property

    Public Sub BeforeSave(ByRef req As ConversionRequest, ByVal parent As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal req As ConversionRequest, ByVal parent As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef parent As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
