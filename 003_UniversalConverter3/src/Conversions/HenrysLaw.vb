' Supplies a set of solubility units for a Henry's law term to the host through
' NumericalConversion. The constructor fills the item list. Convert forwards to the base, and the
' listing members turn the same items into display names for the source list, the target list and
' the options in GetConversionInfo. The search for a default item that HeatDensity and Illuminance
' perform is absent here, no base is registered, and every lifecycle hook is empty.
Namespace Conversions
<Serializable>
Public NotInheritable Class HenrysLaw
    Inherits NumericalConversion
    Implements IConversion

    ''' <summary>
    ''' The Grams per Cubic Meter factor 0.0584178 is the Grams per 1000 US Gallons factor
    ''' 0.0154323584 times 3.785411784, the cubic metres in 1000 US gallons, rounded.
    ''' </summary>
    Public Sub New()
        ' Grains per US Gallon is the only entry with factor 1. Parts per Million (Water) carries
        ' the same factor as Grams per Cubic Meter, 0.0584178.
        SetConversionItems(
            New List(Of ConversionItem) From {
                    New ConversionItem(
                        "Grains per US Gallon",
                        1,
                        "grain/US-gal"),
                    New ConversionItem(
                        "Grains per Cubic Foot",
                        0.133680556,
                        "grain/ft3"),
                    New ConversionItem(
                        "Milligrams per Imperial Gallon",
                        0.012849934,
                        "mg/imp-gal"),
                    New ConversionItem(
                        "Parts per Million (Water)",
                        0.0584178,
                        "ppm"),
                    New ConversionItem(
                        "Grams per 1000 US Gallons",
                        0.0154323584,
                        "g/1000-US-gal"),
                    New ConversionItem(
                        "Grams per Cubic Meter",
                        0.0584178,
                        "g/m3")
            })
    End Sub

    ''' <summary>
    ''' Binds the base implementation to IConversion.Convert. The ByRef success value is passed
    ''' through as the base sets it.
    ''' </summary>
    Public Function Convert(requestor As IConversionHost, fromScalar As Object, fromUnit As Object, toUnit As Object, ByVal otherArgs() As Object, ByRef success As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(requestor, fromScalar, fromUnit, toUnit, otherArgs, success)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return "Henry's Law A Term (Solubility)"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim info As New ConversionPair
        ' The apostrophe in Henry's is legal inside a double-quoted XML attribute. A double quote
        ' in the name would need &quot;.
        Dim xmlContents As String = "<Conversion Category=""Automotive"" Name=""Henry's Law A Term (Solubility)"" Populate=""SingleVariable"" Metric=""True""/>"

        info.SetSourceName(Name)
        info.SetTargetName(xmlContents)

        ' The options are the display names from GetConvertFromList. No default item is chosen.
        info.SetOptions(GetConvertFromList().ToList)

        Return info
    End Function

    Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        ' The source list, the target list and the options all come from the items built in the
        ' constructor, so an edit there shows up in all three.
        Return ConversionItem.BuildDisplayNames(GetConversionItems())
    End Function

    Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Offers as targets exactly the units offered as sources.
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Initialize, DeInitialize, BeforeSave and AfterOpen do nothing. All state is built in the
    ''' constructor.
    ''' </summary>
    Public Sub Initialize(ByRef RequestInitiator As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Saving is allowed, and both override flags below return False.
    ''' </summary>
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
        ' Returning Nothing declares no extra arguments for Convert.
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef RequestInitiator As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
