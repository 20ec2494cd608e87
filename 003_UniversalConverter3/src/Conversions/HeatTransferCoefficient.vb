Namespace Conversions
''' <summary>
''' Heat transfer coefficient module. No DefineBase call is made here.
''' </summary>
<Serializable>
Public NotInheritable Class HeatTransferCoefficient
    Inherits NumericalConversion
    Implements IConversion

    ''' <summary>
    ''' Three entries carry factor 1: W/m2K, J/s*m2*K and W/m2°C. Abbreviations use the middle dot
    ''' and the degree sign, so the source file's encoding must keep those characters for
    ''' abbreviation matches to hold.
    ''' </summary>
    Public Sub New()
        ' Each factor is relative to W/m2K, and the per-minute and per-second rows follow from the
        ' per-hour rows. For example, Btu/min-ft2-F is 5.678263341 × 60 ≈ 340.6958, Btu/s-ft2-F is
        ' 5.678263341 × 3600 ≈ 20441.75, and Btu/min-m2-F is 0.52752792631 × 60 ≈ 31.6517. Some
        ' abbreviations repeat with different factors, so a Find by abbreviation returns only the
        ' first such row.
        SetConversionItems(
            New List(Of ConversionItem) From {
                    New ConversionItem(
                        "Watts per Square Meter (W/m2)",
                        1,
                        "W/m2K"),
                    New ConversionItem(
                        "Joules per Second Square Meter",
                        1,
                        "J/s*m2*K"),
                    New ConversionItem(
                        "Watts per Square Meter (W/m2)",
                        1,
                        "W/m2°C"),
                    New ConversionItem(
                        "BTU/hr-Square Foot",
                        5.678263341113487,
                        "Btu/hr·ft2·F"),
                    New ConversionItem(
                        "BTU/hr-Square Foot",
                        1.163,
                        "Btu/hr·ft2·F"),
                    New ConversionItem(
                        "BTU/hr-Square Meter",
                        0.52752792631,
                        "Btu/hr-m2-F"),
                    New ConversionItem(
                        "BTU/sec-Square Foot",
                        20441.748028012,
                        "Btu/s-ft2-F"),
                    New ConversionItem(
                        "BTU/sec-Square Foot",
                        20428.077230618,
                        "Btu/s-ft2-F"),
                    New ConversionItem(
                        "BTU/min-Square Foot",
                        340.6958004668092,
                        "Btu/min-ft2-F"),
                    New ConversionItem(
                        "BTU/min-Square Foot",
                        5.674465897,
                        "Btu/min-ft2-F"),
                    New ConversionItem(
                        "BTU/min-Square Meter",
                        31.651675578600003,
                        "Btu/min-m2-F")
            })
    End Sub

    Public Function Convert(requestor As IConversionHost, fromScalar As Object, fromUnit As Object, toUnit As Object, ByVal otherArgs() As Object, ByRef success As Boolean) As ConversionResult Implements IConversion.Convert
        ' Passes every argument straight to NumericalConversion.Convert, with success passed ByRef
        ' so the caller sees the base class's result flag.
        Return MyBase.Convert(requestor, fromScalar, fromUnit, toUnit, otherArgs, success)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            ' This text is the source name in GetConversionInfo and is also repeated literally in
            ' the XML fragment.
            Return "Heat Transfer Coefficient"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim info As New ConversionPair
        ' The Name attribute repeats the Name property, so keep both in step when renaming.
        Dim xmlContents As String = "<Conversion Category=""Automotive"" Name=""Heat Transfer Coefficient"" Populate=""SingleVariable"" Metric=""True""/>"

        ' The source name is the plain Name, while the target name receives the XML string.
        info.SetSourceName(Name)
        info.SetTargetName(xmlContents)

        ' Options follow the constructor order, so the three factor-1 entries come first.
        info.SetOptions(GetConvertFromList().ToList)

        ' Picks J/s*m2*K, the second of the factor-1 entries, because it is the only entry with
        ' that abbreviation. The * characters are compared literally. With no match, SetItem
        ' receives Nothing.
        info.SetItem(GetConversionItems().Find(Function(i) i.GetUnit().Abbreviation.Trim() = "J/s*m2*K"))

        ' The returned pair holds the source, target, options and the J/s*m2*K item, or Nothing if
        ' no item matched.
        Return info
    End Function

    Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        ' Display names are built from the current items on every call; nothing is cached.
        Return ConversionItem.BuildDisplayNames(GetConversionItems())
    End Function

    Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' The to-list equals the from-list, so both sides offer the same units.
        Return GetConvertFromList()
    End Function

    Public Sub Initialize(ByRef RequestInitiator As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            ' An empty string means this module supplies no extra information.
            Return ""
        End Get
    End Property

    Public ReadOnly Property SupportsSave As Boolean Implements IConversion.SupportsSave
        Get
            ' Saving is allowed, and BeforeSave leaves the request unchanged.
            Return True
        End Get
    End Property

    Public ReadOnly Property OverrideDefaultOpen As Boolean Implements IConversion.OverrideDefaultOpen
        Get
            ' False keeps the host's default open path, and AfterOpen adds nothing to it.
            Return False
        End Get
    End Property

    Public ReadOnly Property OverrideDefaultSave As Boolean Implements IConversion.OverrideDefaultSave
        Get
            Return False
        End Get
    End Property

    Public Sub BeforeSave(ByRef request As ConversionRequest, ByVal RequestInitiator As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal request As ConversionRequest, ByVal RequestInitiator As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        ' Returns Nothing rather than an empty array, so callers must handle a null list.
        Return Nothing
    End Function

    ''' <summary>
    ''' Nothing is torn down here because this class holds no state beyond its item list.
    ''' </summary>
    Public Sub DeInitialize(ByRef RequestInitiator As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
