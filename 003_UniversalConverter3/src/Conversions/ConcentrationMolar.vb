' Provides a molar concentration converter. The constructor builds a fixed table of ConversionItem
' entries, each with a description, a numeric factor and a unit tag, and hands it to cvm. Convert
' does no arithmetic of its own and passes every request to the NumericalConversion base. The
' source and target lists are both built from cvl by ConversionItem.BuildDisplayNames, so any unit
' offered as input is also offered as output. GetConversionInfo bundles the converter name, a
' fixed target description, those options and one default item. The other IConversion members only
' return constants or do nothing.
Namespace Conversions
<Serializable()> _
Public NotInheritable Class ConcentrationMolar : Inherits NumericalConversion : Implements IConversion
    Public Sub New()
        MyBase.New()

        ' The table is filled in this local list and passed on in one call at the end, so it is
        ' complete before cvm receives it.
        Dim tmpList As New List(Of ConversionItem)

        ' Each entry gives the constructor a description shown to users, a numeric factor, and the
        ' ConversionItem.Unit tag that GetConversionInfo later matches on through GetUnit().
        tmpList.Add(New ConversionItem("gram molecules per liter; moles per liter", 1, ConversionItem.Unit.Molar))
        tmpList.Add(New ConversionItem("weight of one atom of hydrogen per cubic centimeter", 0.0008107132, ConversionItem.Unit.Hydrogen_atom))
        tmpList.Add(New ConversionItem("kilogram per cubic yard", 0.00972855832547895, ConversionItem.Unit.Pound_per_cubic_foot))
        tmpList.Add(New ConversionItem("kilogram per cubic meter; gram per liter", 6.11025689719688, ConversionItem.Unit.Pound_per_US_gallon))
        tmpList.Add(New ConversionItem("kilogram per cubic meter; gram per liter", 8.6484093739891, ConversionItem.Unit.Pound_per_US_gallon))
        tmpList.Add(New ConversionItem("pound (avoirdupois) per cubic inch", 8.38641436057614, ConversionItem.Unit.Pound_per_US_gallon))
        tmpList.Add(New ConversionItem("gram per cubic centimeter", 35.3146667214886, ConversionItem.Unit.Ounce_per_cubic_foot))
        tmpList.Add(New ConversionItem("grain per US gallon", 61023.74, ConversionItem.Unit.Green_bean_per_cubic_inch))
        tmpList.Add(New ConversionItem("gram molecules per cubic meter", 0.001, ConversionItem.Unit.Millimole_per_liter))
        tmpList.Add(New ConversionItem("micromole per liter", 0.000001, ConversionItem.Unit.nanomole_per_liter))
        tmpList.Add(New ConversionItem("mole per cubic meter", 0.001, ConversionItem.Unit.Millimole_per_cubic_meter))
        tmpList.Add(New ConversionItem("molecule per cubic centimeter", 1.66053907E-21, ConversionItem.Unit.emu_of_concentration))
        tmpList.Add(New ConversionItem("pound (avoirdupois) per cubic foot", 1.30795061931439, ConversionItem.Unit.Pound_per_cubic_yard))
        tmpList.Add(New ConversionItem("pound (avoirdupois) per US gallon", 4000, ConversionItem.Unit.Grain_per_US_gallon))
        tmpList.Add(New ConversionItem("pound (avoirdupois) per US gallon", 4399.38496598176, ConversionItem.Unit.Grain_per_US_gallon))
        tmpList.Add(New ConversionItem("pound (avoirdupois) per US gallon", 4226.75283773037, ConversionItem.Unit.Grain_per_US_gallon))
        tmpList.Add(New ConversionItem("pound (avoirdupois) per UK gallon", 219.969248299088, ConversionItem.Unit.Pound_per_UK_gallon))
        tmpList.Add(New ConversionItem("pound (avoirdupois) per UK gallon", 227.020746067214, ConversionItem.Unit.Pound_per_UK_gallon))
        tmpList.Add(New ConversionItem("pound (avoirdupois) per UK gallon", 264.172052358148, ConversionItem.Unit.Pound_per_UK_gallon))
        tmpList.Add(New ConversionItem("ounce (avoirdupois) per cubic foot", 1000, ConversionItem.Unit.Kilogram_per_US_gallon))
        tmpList.Add(New ConversionItem("grain per US gallon", 35195.08, ConversionItem.Unit.Kilogram_per_UK_gallon))
        tmpList.Add(New ConversionItem("grain per UK gallon", 33814.02, ConversionItem.Unit.Kilogram_per_UK_gallon))
        tmpList.Add(New ConversionItem("gram molecule per cubic centimeter", 1000, ConversionItem.Unit.Pound_molar))
        tmpList.Add(New ConversionItem("gram molecules per cubic meter", 0.001, ConversionItem.Unit.Micromole_per_liter))
        tmpList.Add(New ConversionItem("nanomole per liter", 0.000000001, ConversionItem.Unit.Picomole_per_liter))
        tmpList.Add(New ConversionItem("nanomole per liter", 0.000000001, ConversionItem.Unit.Attomole_per_cubic_meter))
        tmpList.Add(New ConversionItem("", 0.001, ConversionItem.Unit.Millimolar))
        tmpList.Add(New ConversionItem("gram molecules per cubic centimeter", 1000, ConversionItem.Unit.Kilomolar))
        tmpList.Add(New ConversionItem("femtomole per liter", 0.000000000000001, ConversionItem.Unit.picomole_per_liter))
        tmpList.Add(New ConversionItem("zeptomole per liter", 1.0E-21, ConversionItem.Unit.attomole_per_liter))

        ' Every entry above must be added before this call; after it, the methods below read the
        ' items only through cvl.
        cvm(tmpList)
    End Sub

    ''' <summary>
    ''' Forwards every argument unchanged. Because returnOrig is passed by reference, any value the
    ''' base sets on it reaches the caller.
    ''' </summary>
    Public Overloads Function Convert(ByVal context As IConversionHost, ByVal Value As Object, ByVal ConvertFrom As Object, ByVal ConvertTo As Object, ByVal OtherParams() As Object, ByRef returnOrig As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(context, Value, ConvertFrom, ConvertTo, OtherParams, returnOrig)
    End Function

    Public ReadOnly Property Name() As String Implements IConversion.Name
        Get
            Return "Molar/Molality/Concentration"
        End Get
    End Property

    ''' <summary>
    ''' The returned pair holds four things: the converter's Name as source, a fixed text as target,
    ''' the full option list, and one preselected item.
    ''' </summary>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim tmp As New ConversionPair
        ' This target text is fixed and does not follow from the item chosen below.
        Dim strDescription As String = "Pound (avoirdupois) per cubic inch"
        tmp.SetSourceName(Name)
        tmp.SetTargetName(strDescription)
        tmp.SetOptions(GetConvertFromList.ToList())
        ' Picks the item whose unit, turned into text by cwr() and trimmed, equals "100". Find
        ' returns the first item in cvl order that matches.
        tmp.SetItem(cvl.Find(Function(u) u.GetUnit().cwr().Trim() = "100"))
        Return tmp
    End Function

    ''' <summary>
    ''' The labels are rebuilt from cvl on every call, so they always match the current items.
    ''' </summary>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(cvl)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Both directions share one list, so any unit in the table can be converted to any other,
        ' including to itself.
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Initialize, BeforeSave, AfterOpen and DeInitialize are all empty, so this converter does no
    ''' setup or teardown with the host.
    ''' </summary>
    Public Sub Initialize(ByRef context As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            Return String.Empty
        End Get
    End Property

    ''' <summary>
    ''' Saving is reported as supported, while both OverrideDefault properties return False, so
    ''' opening and saving go through the host's default handling.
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

    Public Sub BeforeSave(ByRef ReqArgs As ConversionRequest, ByVal context As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal ReqArgs As ConversionRequest, ByVal context As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing, not an empty array, to mean that no extra arguments are defined.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef context As IConversionHost) Implements IConversion.DeInitialize

    End Sub


End Class
End Namespace
