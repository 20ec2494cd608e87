' Supplies heat-density units to the host in the same NumericalConversion pattern. The constructor
' fills the item list, Convert passes straight to the base, and the listing members build display
' names from that list. GetConversionInfo also picks a default item by searching the list for the
' Btu/ft3 abbreviation, so the order set in the constructor decides which item that is. No base is
' registered with ConversionRegistry here, and every lifecycle hook is empty.
Namespace Conversions
<Serializable>
Public NotInheritable Class HeatDensity
    Inherits NumericalConversion
    Implements IConversion

    ''' <summary>
    ''' Kilocalories per Cubic Meter appears twice with different factors, and the case of the
    ''' abbreviation differs. British Thermal Units / Cubic Foot appears twice with the same
    ''' abbreviation and different factors.
    ''' </summary>
    Public Sub New()
        ' Joule per Meter Cubed is the only entry with factor 1. No DefineBase call follows this
        ' list.
        SetConversionItems(
            New List(Of ConversionItem) From {
                    New ConversionItem(
                        "Joule per Meter Cubed",
                        1,
                        "J/m3"),
                    New ConversionItem(
                        "Kilocalories per Cubic Meter",
                        4184,
                        "kcal/m3"),
                    New ConversionItem(
                        "Kilocalories per Cubic Meter",
                        4186.8,
                        "Kcal/m3"),
                    New ConversionItem(
                        "British Thermal Units / Cubic Foot",
                        37258.9458,
                        "Btu/ft3"),
                    New ConversionItem(
                        "British Thermal Units / Cubic Foot",
                        11348.931794793,
                        "Btu/ft3")
            })
    End Sub

    ''' <summary>
    ''' Binds the base implementation to IConversion.Convert. The ByRef success value that the base
    ''' sets is returned to the caller.
    ''' </summary>
    Public Function Convert(requestor As IConversionHost, fromScalar As Object, fromUnit As Object, toUnit As Object, ByVal otherArgs() As Object, ByRef success As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(requestor, fromScalar, fromUnit, toUnit, otherArgs, success)
    End Function

    Public ReadOnly Property Name As String Implements IConversion.Name
        Get
            Return "Heat Density"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim info As New ConversionPair
        ' The Name attribute repeats the text of the Name property, so the two must change
        ' together.
        Dim xmlContents As String = "<Conversion Category=""Automotive"" Name=""Heat Density"" Populate=""SingleVariable"" Metric=""True""/>"

        info.SetSourceName(Name)
        info.SetTargetName(xmlContents)

        ' The options are the same display names that GetConvertFromList returns.
        info.SetOptions(GetConvertFromList().ToList)

        ' Find returns the first match in list order. Of the two Btu/ft3 entries, the one with
        ' factor 37258.9458 is chosen, so reordering them changes the selected item. With no
        ' match, Find returns Nothing and SetItem receives it.
        info.SetItem(GetConversionItems().Find(
            Function (i as ConversionItem)
                ' Trim runs on every abbreviation the search reaches before the first match. An
                ' entry whose abbreviation came back as Nothing ahead of the Btu/ft3 entries would
                ' throw there. The comparison is on the whole trimmed string.
                return i.GetUnit().Abbreviation.Trim() = "Btu/ft3"
            End Function
            ))

        Return info
    End Function

    Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        ' The source list, the target list and the options all come from this one call.
        Return ConversionItem.BuildDisplayNames(GetConversionItems())
    End Function

    Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' The same units are offered as targets as are offered as sources.
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Initialize, DeInitialize, BeforeSave and AfterOpen are empty, because the constructor
    ''' already builds all the state.
    ''' </summary>
    Public Sub Initialize(ByRef RequestInitiator As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Saving is allowed, and neither open nor save is overridden.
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
        ' Returning Nothing declares no extra arguments, so otherArgs in Convert is only passed
        ' through.
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef RequestInitiator As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
