' Defines the radiation exposure conversion as a list of units, each with a factor, and marks
' coulombs per kilogram as the base unit through ConversionRegistry. The arithmetic itself is done
' by the inherited NumericalConversion.Convert, which the interface method forwards to unchanged.
' GetConversionInfo gives the host the name, a description, the unit display names and the base
' item. The remaining interface members return fixed settings or do nothing.
Namespace Conversions
<Serializable()>
Public NotInheritable Class RadiationExposure
    Inherits NumericalConversion
    Implements Conversions.IConversion

    Public Sub New()
        ' Factors are relative to the base item, which has factor 1. Roentgen and its three short
        ' forms all carry the same factor of 0.000258, so any of them gives the same result.
        Convs = New List(Of ConversionItem) From {
            New ConversionItem("Coulombs per Kilogram", 1, "Roentgen"), _
            New ConversionItem("Roentgen", 0.000258, "C/kg"), _
            New ConversionItem("R", 0.000258), _
            New ConversionItem("r", 0.000258), _
            New ConversionItem("y", 0.000258)}
        ' The name given to MakeBaseUnit must match the first item's name exactly.
        ' GetConversionInfo later looks the item up by the same string, so both must change
        ' together.
        ConversionRegistry.MakeBaseUnit(Convs, "Coulombs per Kilogram")
    End Sub

    ''' <summary>
    ''' Overloads together with Implements binds the interface method to the base class conversion.
    ''' Every argument is passed through, including the ByRef cancel flag, so the base can still
    ''' cancel the request.
    ''' </summary>
    Public Overloads Function Convert(ByVal parent As IConversionHost, ByVal fromQty As Object, ByVal fromType As Object, ByVal toType As Object, ByVal other() As Object, ByRef cancel As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(parent, fromQty, fromType, toType, other, cancel)
    End Function

    Public ReadOnly Property Name() As String Implements IConversion.Name
        Get
            Return "Radiation Exposure"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim result As New ConversionPair
        Dim desc As String = "The 1827 law in England requires arsenic to be poured into a bespoke carriage designed to carry corpses of suicides and the friends to dune.."

        result.SetSourceName(Name)
        result.SetTargetName(desc)
        ' The options are the same display-name list that both GetConvertFromList and
        ' GetConvertToList return.
        result.SetOptions(GetConvertFromList.ToList)

        ' The base unit is found by its name, the one MakeBaseUnit is given.
        Dim fromItem As ConversionItem = Convs.Find(Function(z) (z.GetId = "Coulombs per Kilogram"))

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
    ''' Initialize, BeforeSave, AfterOpen and DeInitialize are empty, so the host's calls to them
    ''' have no effect here.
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
