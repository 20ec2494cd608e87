' Defines the data-storage unit set. The constructor builds a table of units, each with a factor
' counted in bits, and hands it to the base NumericalConversion through SetNewList. Convert passes
' straight through to the base class. The listing and info members read the registered units back
' as display names through GetListOfConvertibleUnits. The remaining interface members report fixed
' settings or do nothing, so no per-session state is kept here.
Namespace Conversions
<Serializable()> _
Public NotInheritable Class DataStorage
	Inherits NumericalConversion
	Implements IConversion

	''' <summary>
	''' Builds the table once per instance. Because "bit" has factor 1, every factor is a count of
	''' bits, so the ratio of two factors says how many of one unit fit in another: a kibibyte at
	''' 8192 over a byte at 8 gives 1024.
	''' </summary>
	Public Sub New()
		Dim list As New List(Of ConversionItem)()

		list.Add(New ConversionItem("bit", 1, CType("bits", Unit)))
		' Nibble is 4 bits, half a byte at 8. Like most entries here it passes Nothing as the
		' third argument, where bit and byte pass a label cast to Unit.
		list.Add(New ConversionItem("nibble", 4, Nothing))
		list.Add(New ConversionItem("byte", 8, CType("Bytes", Unit)))
		list.Add(New ConversionItem("octet", 8, Nothing))
		list.Add(New ConversionItem("half-word", 16, Nothing))
		list.Add(New ConversionItem("word", 32, Nothing))
		list.Add(New ConversionItem("double word", 64, Nothing))
		list.Add(New ConversionItem("quad word", 128, Nothing))
		' By its ratio to byte, a page of 4096 bits is 512 bytes.
		list.Add(New ConversionItem("page", 4096, Nothing))
		' Math.Pow returns a Double. 2^83 is about 9.7E+24, far past Long, and powers of two stay
		' exact in a Double.
		list.Add(New ConversionItem("kibibyte", Math.Pow(2, 13), CType("byte", Unit)))
        ' Each binary and decimal pair differs only by its base: 1024 = 2^10 against 1000 = 10^3,
        ' and 1048576 = 2^20 against 1000000.
        list.Add(New ConversionItem("kilobit", 1024, CType("byte", Unit)))
        ' One kilobit converts to 1.024 data kilobits, since 1024 / 1000.
        list.Add(New ConversionItem("data kilobit", 1000, CType("byte", Unit)))
		' Math.Pow(2, 23) is 8388608, which is megabit's 1048576 times 8, so one mebibyte converts
		' to 8 megabits.
		list.Add(New ConversionItem("mebibyte", Math.Pow(2, 23), CType("kibibyte", Unit)))
        list.Add(New ConversionItem("megabit", 1048576, CType("kilobit", Unit)))
        list.Add(New ConversionItem("data megabit", 1000000, CType("kilobit", Unit)))
		list.Add(New ConversionItem("gibibyte", Math.Pow(2, 33), CType("mebibyte", Unit)))
        ' 1073741824 is 2^30 and still fits in Integer. The binary bit factors from 2^40 on exceed
        ' Integer.MaxValue, so VB types those literals as Long.
        list.Add(New ConversionItem("gigabit", 1073741824, CType("megabit", Unit)))
        list.Add(New ConversionItem("data gigabit", 1000000000, CType("megabit", Unit)))
		list.Add(New ConversionItem("tebibyte", Math.Pow(2, 43), CType("gibibyte", Unit)))
        list.Add(New ConversionItem("terabit", 1099511627776, CType("gibibit", Unit)))
        list.Add(New ConversionItem("data terabit", 1000000000000, CType("gibibit", Unit)))
		list.Add(New ConversionItem("pebibyte", Math.Pow(2, 53), CType("tebibyte", Unit)))
        list.Add(New ConversionItem("petabit", 1125899906842624, CType("tebibit", Unit)))
        list.Add(New ConversionItem("data petabit", 1000000000000000, CType("tebibit", Unit)))
		' 2^63 is already one more than Long.MaxValue, so this factor could not be written as a
		' Long literal.
		list.Add(New ConversionItem("exbibyte", Math.Pow(2, 63), CType("pebibyte", Unit)))
        ' This value is 2^60 (1152921504606846976), written as a Double literal. The decimal
        ' partner at 1000000000000000000 fits in a Long.
        list.Add(New ConversionItem("exabit", 1.152921504606847E+18, CType("pebibit", Unit)))
        list.Add(New ConversionItem("data exabit", 1000000000000000000, CType("pebibit", Unit)))
		list.Add(New ConversionItem("zebibyte", Math.Pow(2, 73), CType("exbibyte", Unit)))
        ' From zettabit on, every factor exceeds Long.MaxValue (about 9.2E+18) and is written as a
        ' Double literal, with 1.0E+21 and 1.0E+24 as the decimal partners.
        list.Add(New ConversionItem("zettabit", 1.1805916207174113E+21, CType("exbibit", Unit)))
        list.Add(New ConversionItem("data zettabit", 1.0E+21, CType("exbibit", Unit)))
		list.Add(New ConversionItem("yobibyte", Math.Pow(2, 83), CType("zebibyte", Unit)))
        list.Add(New ConversionItem("yottabit", 1.2089258196146292E+24, CType("zebibit", Unit)))
        list.Add(New ConversionItem("data yottabit", 1.0E+24, CType("zebibit", Unit)))
		' From here to the end, the entries are fixed bit counts with no third argument, and their
		' factors are used exactly as written.
		list.Add(New ConversionItem("linear megabyte", 5830656, Nothing))
		list.Add(New ConversionItem("linear megabyte formatted for 512 byte sectors", 11661312, Nothing))
		list.Add(New ConversionItem("linear megabyte formatted for 1024 byte sectors", 23322624, Nothing))
		list.Add(New ConversionItem("logical megabyte", 2915328, Nothing))
		list.Add(New ConversionItem("logical megabyte formatted for 512 byte sectors", 9711616, Nothing))
		list.Add(New ConversionItem("logical megabyte formatted for 1024 byte sectors", 803454976, Nothing))
		list.Add(New ConversionItem("formatted logical megabyte", 2008637440, Nothing))
		list.Add(New ConversionItem("formatted logical gigabyte", 8589934592, Nothing))
		' A literal written with an exponent, such as 1.717986918E+10, is a Double in VB, unlike
		' the plain integer literals around it.
		list.Add(New ConversionItem("formatted logical gigabyte for 512 byte sectors", 1.717986918E+10, Nothing))
		list.Add(New ConversionItem("percent CMC0858", 5448466432, Nothing))
		list.Add(New ConversionItem("percent CMC0859", 5890233976, Nothing))
		list.Add(New ConversionItem("percent CMC0860", 4.037269258E+10, Nothing))
		list.Add(New ConversionItem("CMC3148", 7.301444403E+10, Nothing))
		list.Add(New ConversionItem("CMC3395", 8.074538516E+10, Nothing))
        list.Add(New ConversionItem("CMC3451", 1.460288881E+11, Nothing))

		' Called after the last Add, so the base class receives the complete table. This class
		' keeps no reference of its own to list.
		[SetNewList](list)
	End Sub

	''' <summary>
	''' Every argument, hasError included by reference, is forwarded unchanged, so the result and
	''' any error flag come wholly from the base class.
	''' </summary>
	Public Function Convert(ByVal session As ConversionSession, ByVal value As Object, ByVal from As Object, ByVal [to] As Object, ByVal args() As Object, ByRef hasError As Boolean) As Conversions.ConversionResult Implements Conversions.IConversion.Convert
		Return MyBase.Convert(session, value, from, [to], args, hasError)
	End Function

	Public ReadOnly Property Name As String Implements Conversions.IConversion.Name
		Get
			Return "Data storage"
		End Get
	End Property

	''' <summary>
	''' Files the conversion under the category given by Name and the subcategory "Computer", with
	''' the same display names that GetConvertFromList returns.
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
		Return ConversionItem.BuildDisplayNames(GetListOfConvertibleUnits())
	End Function

	Public Function GetConvertToList() As String() Implements Conversions.IConversion.GetConvertToList
		' Returns the from list again, so every unit can serve as both source and target.
		Return GetConvertFromList()
	End Function

	''' <summary>
	''' Empty because the table is already built in the constructor, and DeInitialize likewise has
	''' nothing to release.
	''' </summary>
	Public Sub Initialize(ByRef session As ConversionSession) Implements Conversions.IConversion.Initialize

	End Sub

	Public ReadOnly Property GetExtraInfo As String Implements Conversions.IConversion.GetExtraInfo
		Get
			Return String.Empty
		End Get
	End Property

	''' <summary>
	''' True, with both overrides False, so saving and opening take the default path. BeforeSave and
	''' AfterOpen add nothing to it.
	''' </summary>
	Public ReadOnly Property SupportsSave As Boolean Implements Conversions.IConversion.SupportsSave
		Get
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
			' False because every factor is fixed in the constructor.
			Return False
		End Get
	End Property

	Public Function DefineOtherArgs() As String() Implements Conversions.IConversion.DefineOtherArgs
		' Nothing: this conversion takes no arguments beyond value, from and to.
		Return Nothing
	End Function

	Public Sub DeInitialize(ByRef session As ConversionSession) Implements IConversion.DeInitialize

	End Sub
End Class
End Namespace
