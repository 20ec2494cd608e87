' Provides a currency converter whose units come from a fixed list of three-letter codes. For each
' code the constructor makes one ConversionItem with a readable description from
' FormatDescriptionForCurrencyItem, a factor of -1, and a unit tag built by appending the code to
' ConversionItem.Unit.CURRENCY. Convert never reads those factors. It casts its Object arguments,
' finds the source and target items in cvl by their label, and hands both items' trimmed cwr()
' unit texts and the amount to Globals.ctz.Convert together with "115". The result is wrapped with
' the target item's unit. Unlike the concentration converter, NeedsInternet returns True, and
' GetConversionInfo sets no default item.
Namespace Conversions
<Serializable()> _
Public NotInheritable Class Currency : Inherits NumericalConversion : Implements IConversion
    Public Sub New()

        MyBase.New()
        ' cvm receives an empty list here. The items are then added one at a time to cvl in the
        ' loop below.
        cvm(New List(Of ConversionItem))

        ' GetListOfCurrencies builds a new list on every call, so each instance adds its items in
        ' that list's order.
        For Each item In GetListOfCurrencies()
            ' For "USD" this adds the description "US Dollar", factor -1, and the unit CURRENCY
            ' followed by "USD". The -1 is only stored here, because Convert takes its rate from
            ' Globals.ctz.Convert.
            cvl.Add(New ConversionItem(FormatDescriptionForCurrencyItem(item), -1, ConversionItem.Unit.CURRENCY & item))
        Next
    End Sub

    ''' <summary>
    ''' Holds 90 codes, and FormatDescriptionForCurrencyItem has a Case for each one in the same
    ''' order. A new code added here without a matching Case gets an empty description.
    ''' </summary>
    Private Function GetListOfCurrencies() As List(Of String)
        Dim tList As New List(Of String)

        tList.Add("USD")
        tList.Add("CAD")
        tList.Add("CNY")
        tList.Add("EUR")
        tList.Add("HKD")
        tList.Add("JPY")
        tList.Add("KRW")
        tList.Add("MXN")
        tList.Add("GBP")
        tList.Add("AFA")
        tList.Add("ALL")
        tList.Add("ARS")
        tList.Add("AWG")
        tList.Add("AUD")
        tList.Add("BSD")
        tList.Add("BDT")
        tList.Add("BBD")
        tList.Add("BZD")
        tList.Add("BMD")
        tList.Add("BOB")
        tList.Add("BWP")
        tList.Add("BRL")
        tList.Add("BND")
        tList.Add("BGN")
        tList.Add("BIF")
        tList.Add("KHR")
        tList.Add("KYD")
        tList.Add("CLP")
        tList.Add("COP")
        tList.Add("KMF")
        tList.Add("CRC")
        tList.Add("HRK")
        tList.Add("CUP")
        tList.Add("CYP")
        tList.Add("CZK")
        tList.Add("DKK")
        tList.Add("DJF")
        tList.Add("DOP")
        tList.Add("EGP")
        tList.Add("ECS")
        tList.Add("EEK")
        tList.Add("FJD")
        tList.Add("GMD")
        tList.Add("GHC")
        tList.Add("GIP")
        tList.Add("XAU")
        tList.Add("GTQ")
        tList.Add("GNF")
        tList.Add("GYD")
        tList.Add("HTG")
        tList.Add("HNL")
        tList.Add("HUF")
        tList.Add("ISK")
        tList.Add("INR")
        tList.Add("IDR")
        tList.Add("IRR")
        tList.Add("IQD")
        tList.Add("ILS")
        tList.Add("JMD")
        tList.Add("JOD")
        tList.Add("KES")
        tList.Add("KWD")
        tList.Add("LVL")
        tList.Add("LBP")
        tList.Add("LSL")
        tList.Add("LRD")
        tList.Add("LYD")
        tList.Add("LTL")
        tList.Add("MOP")
        tList.Add("MKD")
        tList.Add("MGF")
        tList.Add("MWK")
        tList.Add("MYR")
        tList.Add("MVR")
        tList.Add("MTL")
        tList.Add("MUR")
        tList.Add("MDL")
        tList.Add("MNT")
        tList.Add("MAD")
        tList.Add("MZM")
        tList.Add("NAD")
        tList.Add("NPR")
        tList.Add("ANG")
        tList.Add("NZD")
        tList.Add("NIO")
        tList.Add("NGN")
        tList.Add("NOK")
        tList.Add("OMR")
        tList.Add("PKR")
        tList.Add("XPD")

        Return tList
    End Function

    Private Function FormatDescriptionForCurrencyItem(ByVal input As String) As String
        ' Upper-casing and trimming first means input such as " usd" still reaches the "USD" case.
        ' The codes in GetListOfCurrencies are already upper-case and untrimmed input is not
        ' expected from there.
        Dim newstring As String = input.ToUpper().Trim()
        Select Case newstring
            Case "USD"
                Return "US Dollar"
            Case "CAD"
                Return "Canadian Dollar"
            Case "CNY"
                Return "China Yuan Renminbi"
            Case "EUR"
                Return "Euro Member Countries"
            Case "HKD"
                Return "Hong Kong Dollar"
            Case "JPY"
                Return "Japan Yen"
            Case "KRW"
                Return "Korea (South) Won"
            Case "MXN"
                Return "Mexico Peso"
            Case "GBP"
                Return "United Kingdom Pound"
            Case "AFA"
                Return "Afghanistan Afghani"
            Case "ALL"
                Return "Albania Lek"
            Case "ARS"
                Return "Argentina Peso"
            Case "AWG"
                Return "Aruba Guilder"
            Case "AUD"
                Return "Australia Dollar"
            Case "BSD"
                Return "Bahamas Dollar"
            Case "BDT"
                Return "Bangladesh Taka"
            Case "BBD"
                Return "Barbados Dollar"
            Case "BZD"
                Return "Belize Dollar"
            Case "BMD"
                Return "Bermuda Dollar"
            Case "BOB"
                Return "Bolivia Boliviano"
            Case "BWP"
                Return "Botswana Pula"
            Case "BRL"
                Return "Brazil Real"
            Case "BND"
                Return "Brunei Dollar"
            Case "BGN"
                Return "Bulgaria Lev"
            Case "BIF"
                Return "Burundi Franc"
            Case "KHR"
                Return "Cambodia Riel"
            Case "KYD"
                Return "Cayman Islands Dollar"
            Case "CLP"
                Return "Chile Peso"
            Case "COP"
                Return "Colombia Peso"
            Case "KMF"
                Return "Comoros Franc"
            Case "CRC"
                Return "Costa Rica Colon"
            Case "HRK"
                Return "Croatia Kuna"
            Case "CUP"
                Return "Cuba Peso"
            Case "CYP"
                Return "Cyprus Pound"
            Case "CZK"
                Return "Czech Republic Koruna"
            Case "DKK"
                Return "Denmark Krone"
            Case "DJF"
                Return "Djibouti Franc"
            Case "DOP"
                Return "Dominican Republic Peso"
            Case "EGP"
                Return "Egypt Pound"
            Case "ECS"
                Return "Ecuador Sucre"
            Case "EEK"
                Return "Estonia Kroon"
            Case "FJD"
                Return "Fiji Dollar"
            Case "GMD"
                Return "Gambia Dalasi"
            Case "GHC"
                Return "Ghana Cedi"
            Case "GIP"
                Return "Gibraltar Pound"
            Case "XAU"
                Return "Gold Ounces"
            Case "GTQ"
                Return "Guatemala Quetzal"
            Case "GNF"
                Return "Guinea Franc"
            Case "GYD"
                Return "Guyana Dollar"
            Case "HTG"
                Return "Haiti Gourde"
            Case "HNL"
                Return "Honduras Lempira"
            Case "HUF"
                Return "Hungary Forint"
            Case "ISK"
                Return "Iceland Krona"
            Case "INR"
                Return "India Rupee"
            Case "IDR"
                Return "Indonesia Rupiah"
            Case "IRR"
                Return "Iran Rial"
            Case "IQD"
                Return "Iraq Dinar"
            Case "ILS"
                Return "Israel New Shekel"
            Case "JMD"
                Return "Jamaica Dollar"
            Case "JOD"
                Return "Jordan Dinar"
            Case "KES"
                Return "Kenya Shilling"
            Case "KWD"
                Return "Kuwait Dinar"
            Case "LVL"
                Return "Latvia Lat"
            Case "LBP"
                Return "Lebanon Pound"
            Case "LSL"
                Return "Lesotho Loti"
            Case "LRD"
                Return "Liberia Dollar"
            Case "LYD"
                Return "Libya Dinar"
            Case "LTL"
                Return "Lithuania Litas"
            Case "MOP"
                Return "Macau Pataca"
            Case "MKD"
                Return "Macedonia Denar"
            Case "MGF"
                Return "Madagascar Franc"
            Case "MWK"
                Return "Malawi Kwacha"
            Case "MYR"
                Return "Malaysia Ringgit"
            Case "MVR"
                Return "Maldives (Maldive Islands) Rufiyaa"
            Case "MTL"
                Return "Malta Lira"
            Case "MUR"
                Return "Mauritius Rupee"
            Case "MDL"
                Return "Moldova Leu"
            Case "MNT"
                Return "Mongolia Tughrik"
            Case "MAD"
                Return "Morocco Dirham"
            Case "MZM"
                Return "Mozambique Metical"
            Case "NAD"
                Return "Namibia Dollar"
            Case "NPR"
                Return "Nepal Rupee"
            Case "ANG"
                Return "Netherlands Antilles Guilder"
            Case "NZD"
                Return "New Zealand Dollar"
            Case "NIO"
                Return "Nicaragua Cordoba"
            Case "NGN"
                Return "Nigeria Naira"
            Case "NOK"
                Return "Norway Krone"
            Case "OMR"
                Return "Oman Rial"
            Case "PKR"
                Return "Pakistan Rupee"
            Case "XPD"
                Return "Palladium Ounces"
            ' A code with no Case returns String.Empty rather than throwing an error, so the
            ' constructor still adds an item for it.
            Case Else
                Return String.Empty
        End Select
    End Function



    Public Overloads Function Convert(ByVal context As IConversionHost, ByVal Value As Object, ByVal ConvertFrom As Object, ByVal ConvertTo As Object, ByVal OtherParams() As Object, ByRef returnOrig As Boolean) As ConversionResult Implements IConversion.Convert
        Dim currStringFrom As String = String.Empty
        Dim currStringTo As String = String.Empty
        Dim dValue As Double = 0
        ' Only the three narrowing conversions are guarded: ConvertFrom and ConvertTo to String,
        ' and Value to Double. A Value such as "abc" raises InvalidCastException and reaches the
        ' first Catch. Any other exception from these lines reaches the second.
        Try
            currStringFrom = ConvertFrom
            currStringTo = ConvertTo
            dValue = Value
        Catch invC As InvalidCastException
            context.ShowInvalidEntryError(Me)
            ' Both failure paths set returnOrig to True and return Nothing, so the caller gets no
            ' ConversionResult for that request.
            returnOrig = True
            Return Nothing
        Catch ex As Exception
            ErrorReporter.ShowError(Me, ex)
            returnOrig = True
            Return Nothing
        End Try

        ' Besides the bracket form described below, the OrElse branch also matches an item when
        ' its own BuildDisplayNames label equals the trimmed input. This lets the "(EUR)" labels
        ' from GetConvertFromList resolve without a '[' in them. OrElse skips that label-building
        ' whenever the GetId test already matched.
        Dim cf As New ConversionItem
        ' The lookup key is the text before the first '[', trimmed. A label such as "Euro Member
        ' Countries [EUR]" gives "Euro Member Countries", which must equal an item's GetId to be
        ' found. The lists show labels as BuildDisplayNames writes them, "Euro Member Countries (EUR)".
        cf = cvl.Find(Function(u) u.GetId() = currStringFrom.Split("["c)(0).Trim() OrElse ConversionItem.BuildDisplayNames({u}.ToList())(0) = currStringFrom.Trim())

        ' The target is resolved exactly as the source. The two lookups are independent, so from
        ' and to may be the same item.
        Dim ct As New ConversionItem
        ct = cvl.Find(Function(u) u.GetId() = currStringTo.Split("["c)(0).Trim() OrElse ConversionItem.BuildDisplayNames({u}.ToList())(0) = currStringTo.Trim())


        ' Each item's unit is turned into text by cwr() and trimmed before being passed on. The
        ' result is paired with ct.GetUnit(), so it carries the target currency's unit and not the
        ' source's.
        Return New ConversionResult(Globals.ctz.Convert("115", cf.GetUnit().cwr().Trim(), ct.GetUnit().cwr().Trim(), dValue), ct.GetUnit())
    End Function

    Public ReadOnly Property Name() As String Implements IConversion.Name
        Get
            Return "Currency"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim tmp As New ConversionPair
        ' The target text is fixed. Unlike the concentration converter, no SetItem call follows,
        ' so no item is preselected.
        Dim strDescription As String = "Currency values on the web"
        tmp.SetSourceName(Name)
        tmp.SetTargetName(strDescription)
        tmp.SetOptions(GetConvertFromList.ToList())
        Return tmp
    End Function

    ''' <summary>
    ''' Each label comes from the description set in the constructor. Currencies are therefore
    ''' offered in GetListOfCurrencies order, as far as BuildDisplayNames keeps cvl order.
    ''' </summary>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(cvl)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Both directions share one list, so any currency can be converted to any other.
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Initialize, BeforeSave, AfterOpen and DeInitialize are empty, so no host setup or teardown
    ''' happens here.
    ''' </summary>
    Public Sub Initialize(ByRef context As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            Return String.Empty
        End Get
    End Property

    ''' <summary>
    ''' Saving is reported as supported, and the OverrideDefault properties return False, leaving
    ''' open and save to the host's defaults.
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

    ''' <summary>
    ''' True here, because Convert gets its figures from Globals.ctz.Convert rather than from the
    ''' stored factors.
    ''' </summary>
    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return True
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
