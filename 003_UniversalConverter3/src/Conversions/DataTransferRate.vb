' Defines data transfer rates as a table of units whose factors are bits per second, built in the
' constructor and registered with the base NumericalConversion through SetNewList. The first block
' scales bps by powers of 1000 and 1024, and each byte form there is eight times its bit form. The
' second block lists named links and standards by their rate. Convert forwards to the base class,
' and the listing and info members read the registered units back as display names for both sides
' of a conversion. The other interface members return fixed values or do nothing, so no state is
' kept per session.
Namespace Conversions
<Serializable()> _
Public NotInheritable Class DataTransferRate
	Inherits NumericalConversion
	Implements IConversion

	''' <summary>
	''' Every factor is a rate in bits per second, with bps at 1, so converting between two entries
	''' comes down to their ratio: one MBps over one Mbit/s is 8000000 / 1000000 = 8.
	''' </summary>
	Public Sub New()
		Dim list As New List(Of ConversionItem)()

		list.Add(New ConversionItem("bps", 1, CType("bits/second", Unit)))
        ' Bps is bytes per second, worth 8 bps. Each byte rate below is eight times the bit rate
        ' beside it, for example KiBps 8192 = 8 × 1024 and GBps 8000000000 = 8 × 1000000000.
        list.Add(New ConversionItem("Bps", 8, CType("bits/second", Unit)))
        ' Labels are passed with their trailing spaces as written. Every prefixed rate down to
        ' TiBps passes the same string cast to Unit as its third argument.
        list.Add(New ConversionItem("kbit/s  ", 1000, CType("bps von si", Unit)))
        list.Add(New ConversionItem("kBps ", 8000, CType("bps von si", Unit)))
        list.Add(New ConversionItem("Kibit/s", 1024, CType("bps von si", Unit)))
        list.Add(New ConversionItem("KiBps ", 8192, CType("bps von si", Unit)))
        list.Add(New ConversionItem("Mbit/s ", 1000000, CType("bps von si", Unit)))
        ' A label such as "MBps, MB/s " joins several spellings in one string, giving a single
        ' entry rather than one per spelling.
        list.Add(New ConversionItem("MBps, MB/s ", 8000000, CType("bps von si", Unit)))
        list.Add(New ConversionItem("Mib/s ", 1048576, CType("bps von si", Unit)))
        list.Add(New ConversionItem("MiBps ", 8388608, CType("bps von si", Unit)))
        list.Add(New ConversionItem("Gb/s ", 1000000000, CType("bps von si", Unit)))
        ' 8000000000 is beyond Integer.MaxValue (2147483647), so VB types it as a Long literal,
        ' and the same holds for the larger factors below.
        list.Add(New ConversionItem("GBps, GB/s, GByte/s ", 8000000000, CType("bps von si", Unit)))
        list.Add(New ConversionItem("Gib/s ", 1073741824, CType("bps von si", Unit)))
        list.Add(New ConversionItem("GiBps, GiB/s, GiByte/s ", 8589934592, CType("bps von si", Unit)))
        list.Add(New ConversionItem("Tb/s ", 1000000000000, CType("bps von si", Unit)))
        list.Add(New ConversionItem("TBps, TB/s, TByte/s ", 8000000000000, CType("bps von si", Unit)))
        list.Add(New ConversionItem("Tib/s ", 1099511628000, CType("bps von si", Unit)))
        list.Add(New ConversionItem("TiBps, TiB/s, TiByte/s ", 8796093022000, CType("bps von si", Unit)))
        ' From here on, each entry names a link or standard by its rate in bps and passes Nothing
        ' as the third argument.
        list.Add(New ConversionItem("CAN Bus ", 1000000, Nothing))
        list.Add(New ConversionItem("PDH ", 100000000, Nothing))
        ' Entries with equal factors, such as these two at 51840000, convert to each other one to
        ' one.
        list.Add(New ConversionItem("SONET STS-1 ", 51840000, Nothing))
        list.Add(New ConversionItem("SDH STM-0 ", 51840000, Nothing))
        list.Add(New ConversionItem("Typical copper cable Ethernet data rates limits ", 155520000, Nothing))
        list.Add(New ConversionItem("Token Ring ", 16000000, Nothing))
        list.Add(New ConversionItem("WiFi 802.11g ", 54000000, Nothing))
        list.Add(New ConversionItem("SDH STM-4/SONET STS-12 ", 622080000, Nothing))
        ' 9953280000 is outside Integer range and becomes a Long literal, as do the OC-192 entries
        ' further down.
        list.Add(New ConversionItem("WiFi 802.11af max ", 9953280000, Nothing))
        list.Add(New ConversionItem("SDH STM-16/SONET STS-48 ", 2488320000, Nothing))
        list.Add(New ConversionItem("Isdn (2 channels)/BRI or ADSL max ", 128000, Nothing))
        list.Add(New ConversionItem("Isdn (30 channels)/PRI ", 1920000, Nothing))
        ' Small factors give large results: 1 Mbit/s at 1000000 over this 110 converts to about
        ' 9090.9 of this unit.
        list.Add(New ConversionItem("Telegraph letters per minute ", 110, Nothing))
        list.Add(New ConversionItem("Modem -25 char per second ", 300, Nothing))
        list.Add(New ConversionItem("Data Over Cable Service Interface Specification 1.0 ", 1200, Nothing))
        list.Add(New ConversionItem("Modem - 50 char per second ", 2400, Nothing))
        list.Add(New ConversionItem("Modem, special data circuits ", 9600, Nothing))
        list.Add(New ConversionItem("Modem ", 14400, Nothing))
        list.Add(New ConversionItem("Modem ", 28800, Nothing))
        list.Add(New ConversionItem("Modem ", 33600, Nothing))
        list.Add(New ConversionItem("Modem - *56Kbit/s ", 56000, Nothing))
        list.Add(New ConversionItem("IrDA 1.0 (Serial Infrared) max ", 115200, Nothing))
        list.Add(New ConversionItem("IrDA 1.4 (Serial Infrared) max ", 16000000, Nothing))
        list.Add(New ConversionItem("ADSL, SDSL, IDSL, VDSL max ", 80000000, Nothing))
        list.Add(New ConversionItem("IEEE 802.15.3 max (Wi-Fi PAN) ", 55000000, Nothing))
        list.Add(New ConversionItem("IrDA 1.1 (Serial Infrared) max ", 4000000, Nothing))
        list.Add(New ConversionItem("IrDA 1.0 (Serial Infrared) max ", 320000000, Nothing))
        list.Add(New ConversionItem("IrDA 1.4 (Serial Infrared) max ", 640000000, Nothing))
        list.Add(New ConversionItem("IrDA 1.1 (Serial Infrared) max ", 1280000000, Nothing))
        ' 10000000 is ten times the Mbit/s factor of 1000000, so one of this unit converts to 10
        ' Mbit/s.
        list.Add(New ConversionItem("802.3 10BASE-T and 10BASE-FL Ethernet max ", 10000000, Nothing))
        list.Add(New ConversionItem("USB 1.2 Slow Speed (mouse, keyboard, etc) ", 1500000, Nothing))
        list.Add(New ConversionItem("IEEE 802.11g ", 54000000, Nothing))
        list.Add(New ConversionItem("IEEE 802.11a max ", 54000000, Nothing))
        list.Add(New ConversionItem("IEEE 802.11b max ", 11000000, Nothing))
        list.Add(New ConversionItem("IEEE 802.11g max ", 54000000, Nothing))
        list.Add(New ConversionItem("IEEE 802.11n max ", 600000000, Nothing))
        list.Add(New ConversionItem("IEEE 802.15.3a 60 signalling rate max ", 33600000, Nothing))
        list.Add(New ConversionItem("IEEE 802.15.3a 110 signalling rate max ", 106400000, Nothing))
        list.Add(New ConversionItem("IEEE 802.15.3a 200 signalling rate max ", 200000000, Nothing))
        list.Add(New ConversionItem("IEEE 802.15.3a 480 signalling rate max ", 480000000, Nothing))
        list.Add(New ConversionItem("IEEE 802.16-2004 10 Mho Frequency Spectrum max (max 102Mb/s) ", 200000000, Nothing))
        list.Add(New ConversionItem("IEEE 802.16-2004 11 Ghz Frequency Spectrum max (max 75Mb/s) ", 264000000, Nothing))
        list.Add(New ConversionItem("IEEE 802.16-2004 2 - 11 Ghz Frequency Spectrum max (max 75Mb/s) ", 400000000, Nothing))
        list.Add(New ConversionItem("IEEE 802.16-2004 2 - 66 Ghz Frequency Spectrum max (max 75Mb/s) ", 528000000, Nothing))
        list.Add(New ConversionItem("IEEE 802.16-2004 incl 802.16e-2005 max (Fixed/Vehicular) ", 264000000, Nothing))
        list.Add(New ConversionItem("Line rate 528 Mb/s ", 528000000, Nothing))
        list.Add(New ConversionItem("IEEE 802.20 max (Mobile) ", 12000000, Nothing))
        list.Add(New ConversionItem("IEEE 802.16-2004 incl 802.16e-2005 max (Fixed/Vehicular) ", 400000000, Nothing))
        list.Add(New ConversionItem("IEEE 802.20 max (Mobile) ", 56000, Nothing))
        ' A label can appear more than once with different factors. Each Add is its own entry in
        ' the table handed to SetNewList.
        list.Add(New ConversionItem("ADSL 1.5Mb/s ", 1500000, Nothing))
        list.Add(New ConversionItem("ADSL 1.5Mb/s ", 1544000, Nothing))
        list.Add(New ConversionItem("IEEE 802.20 min (Mobile) ", 1344000, Nothing))
        list.Add(New ConversionItem("ADSL 1.5Mb/s ", 1544000, Nothing))
        list.Add(New ConversionItem("ADSL 2.4Mb/s ", 2400000, Nothing))
        list.Add(New ConversionItem("IEEE 802.16e-2005 min (Mobile) ", 2688000, Nothing))
        list.Add(New ConversionItem("ADSL 2.4Mb/s ", 6312000, Nothing))
        list.Add(New ConversionItem("IEEE 802.16-2004 10 Mho Frequency Spectrum min (max 102Mb/s) ", 44736000, Nothing))
        list.Add(New ConversionItem("IEEE 802.16-2004 11 Ghz Frequency Spectrum min (max 75Mb/s) ", 37632000, Nothing))
        list.Add(New ConversionItem("IEEE 802.16-2004 2 - 11 Ghz Frequency Spectrum max (max 75Mb/s) ", 43008000, Nothing))
        list.Add(New ConversionItem("IEEE 802.16-2004 2 - 66 Ghz Frequency Spectrum max (max 75Mb/s) ", 274176000, Nothing))
        ' 2048000 matches the later "Line rate 2.048 Mb/s " entry, so the two convert one to one.
        list.Add(New ConversionItem("E1 2.048Mb/s Same as T1/DS1 ", 2048000, Nothing))
        list.Add(New ConversionItem("Line rate 1.92 Mb/s ", 1920000, Nothing))
        list.Add(New ConversionItem("Line rate 8.448 Mb/s ", 8448000, Nothing))
        list.Add(New ConversionItem("IT3 ", 7680000, Nothing))
        list.Add(New ConversionItem("E3 ", 34368000, Nothing))
        list.Add(New ConversionItem("Line rate 384 kb/s ", 384000, Nothing))
        list.Add(New ConversionItem("Line rate 1.536 Mb/s ", 1536000, Nothing))
        list.Add(New ConversionItem("Line rate 1.92 Mb/s (alternate) ", 1920000, Nothing))
        list.Add(New ConversionItem("Line rate 1.728 Mb/s ", 1728000, Nothing))
        list.Add(New ConversionItem("Line rate 1.544 Mb/s ", 1544000, Nothing))
        list.Add(New ConversionItem("Line rate 2.304 Mb/s ", 2304000, Nothing))
        list.Add(New ConversionItem("Line rate 2.048 Mb/s ", 2048000, Nothing))
        list.Add(New ConversionItem("Line rate 6.312 Mb/s ", 6312000, Nothing))
        list.Add(New ConversionItem("Line rate 6 Mb/s ", 6000000, Nothing))
        list.Add(New ConversionItem("STS-1 ", 51840000, Nothing))
        list.Add(New ConversionItem("SDH STM-0 ", 49500000, Nothing))
        ' OC-3 at 155520000 is three times STS-1's 51840000. OC-12, OC-48 and OC-192 each go up by
        ' four: 622080000, 2488320000 and 9953280000.
        list.Add(New ConversionItem("OC-3 ", 155520000, Nothing))
        list.Add(New ConversionItem("OC-3c ", 150336000, Nothing))
        list.Add(New ConversionItem("SDH STM-1/SONET STS-3 ", 155520000, Nothing))
        list.Add(New ConversionItem("SDH STM-1/SONET STS-3c (Typical copper cable Ethernet data rates limits) ", 150336000, Nothing))
        list.Add(New ConversionItem("OC-12 ", 622080000, Nothing))
        list.Add(New ConversionItem("FDDI ", 100000000, Nothing))
        list.Add(New ConversionItem("OC-48 ", 2488320000, Nothing))
        list.Add(New ConversionItem("OC-192 ", 9953280000, Nothing))
        list.Add(New ConversionItem("OC-3c (SDH STM-1/SONET STS-3c) (Typical copper cable Ethernet data rates limits) ", 155520000, Nothing))
        list.Add(New ConversionItem("OC-12c (SDH STM-4/SONET STS-12c) ", 622080000, Nothing))
        list.Add(New ConversionItem("OC-48c (SDH STM-16/SONET STS-48c) ", 2488320000, Nothing))
        list.Add(New ConversionItem("OC-192c (SDH STM-64/SONET STS-192c) ", 9953280000, Nothing))

		' Registers the table with the base class only after every Add has run.
		[SetNewList](list)
	End Sub

	''' <summary>
	''' Forwards all arguments unchanged, including hasError by reference, so conversion results and
	''' error reporting come entirely from the base class.
	''' </summary>
	Public Function Convert(ByVal session As ConversionSession, ByVal value As Object, ByVal from As Object, ByVal [to] As Object, ByVal args() As Object, ByRef hasError As Boolean) As Conversions.ConversionResult Implements Conversions.IConversion.Convert
		Return MyBase.Convert(session, value, from, [to], args, hasError)
	End Function

	Public ReadOnly Property Name As String Implements Conversions.IConversion.Name
		Get
			Return "Data transfer rate"
		End Get
	End Property

	''' <summary>
	''' Places this conversion under "Data transfer rate" in the "Computer" subcategory, the same
	''' subcategory DataStorage uses, and fills its units from GetConvertFromList.
	''' </summary>
	Public Function GetConversionInfo() As ConversionInfo Implements Conversions.IConversion.GetConversionInfo
		Dim info As New ConversionInfo()
		Dim ci = "Computer"
		info.AddCategory(Name)
		info.AddSubCategory(ci)
		info.AddUnits(GetConvertFromList().ToList)
		Return info
	End Function

	Public Function GetConvertFromList() As String() Implements Conversions.IConversion.GetConvertFromList
		' Display names are built from GetListOfConvertibleUnits in the base class, which reads
		' back the units registered through SetNewList.
		Return ConversionItem.BuildDisplayNames(GetListOfConvertibleUnits())
	End Function

	Public Function GetConvertToList() As String() Implements Conversions.IConversion.GetConvertToList
		' Same list as the from side, so any rate can convert to any other.
		Return GetConvertFromList()
	End Function

	''' <summary>
	''' Nothing to prepare per session, since the table is fixed at construction.
	''' </summary>
	Public Sub Initialize(ByRef session As ConversionSession) Implements Conversions.IConversion.Initialize

	End Sub

	Public ReadOnly Property GetExtraInfo As String Implements Conversions.IConversion.GetExtraInfo
		Get
			' No extra text is shown for this conversion.
			Return String.Empty
		End Get
	End Property

	Public ReadOnly Property SupportsSave As Boolean Implements Conversions.IConversion.SupportsSave
		Get
			' True, with default open and save handling, since both override properties return
			' False and BeforeSave and AfterOpen are empty.
			Return True
		End Get
	End Property

	Public ReadOnly Property OverrideDefaultOpen As Boolean Implements Conversions.IConversion.OverrideDefaultOpen
		Get
			Return False
		End Get
	End Property

	Public ReadOnly Property OverrideDefaultSave As Boolean Implements Conversions.IConversion.OverrideDefaultSave
		Get
			Return False
		End Get
	End Property

	Public Sub BeforeSave(ByRef request As Conversions.ConversionRequest, ByVal session As ConversionSession) Implements Conversions.IConversion.BeforeSave

	End Sub

	Public Sub AfterOpen(ByVal request As Conversions.ConversionRequest, ByVal session As ConversionSession) Implements Conversions.IConversion.AfterOpen

	End Sub

	Public ReadOnly Property NeedsInternet As Boolean Implements Conversions.IConversion.NeedsInternet
		Get
			' False: every rate is a constant in the constructor.
			Return False
		End Get
	End Property

	Public Function DefineOtherArgs() As String() Implements Conversions.IConversion.DefineOtherArgs
		' Returns Nothing because no arguments beyond value, from and to are defined.
		Return Nothing
	End Function

	''' <summary>
	''' Empty, matching Initialize, as no session state is set up.
	''' </summary>
	Public Sub DeInitialize(ByRef session As ConversionSession) Implements IConversion.DeInitialize

	End Sub
End Class
End Namespace
