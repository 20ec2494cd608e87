' Lists area units for the shared numeric conversion, each paired with a factor. The factors fit a
' scale on which square meter is 1, so every factor reads as square meters per unit. The
' constructor builds the list, taking many names from StringTable.LookupString keys, and passes it
' to CV. The from and to lists are both built from CVL, so either side offers the same units.
' Convert adds no logic of its own and forwards straight to NumericalConversion.Convert.
' GetConversionInfo also selects the item whose unit name is m_squared. The other IConversion
' members return fixed values or are empty hooks.
Imports Universal_Converter_3.Conversions

Namespace Conversions

    <Serializable()> _
    Public NotInheritable Class Area
        Inherits NumericalConversion
        Implements IConversion

        ''' <summary>
        ''' Entries are added in display order. Names that share a factor stay separate items, so
        ''' each remains selectable: are and ar are both 100, and hide, hide of land and
        ''' hide_of_land all match square rod.
        ''' </summary>
        Sub New()
            Dim convlist = New List(Of ConversionItem)
            ' This is the reference unit with factor 1. A factor ratio gives one unit in terms of
            ' another: 1 acre is 4046.8564224 / 10000 = 0.40468564224 hectare.
            convlist.Add(New ConversionItem("square meter", 1, StringTable.LookupString(73570370)))
            ' 4046.8564224 is the exact acre in square meters. Later entries are derived from it:
            ' rood is ÷4, square chain ÷10, square rod ÷160, square link ÷100000 and kiloacre
            ' ×1000. For example, 4046.8564224 / 160 = 25.29285264.
            convlist.Add(New ConversionItem("acre", 4046.8564224, StringTable.LookupString(73570415)))
            convlist.Add(New ConversionItem("are", 100, StringTable.LookupString(73570415)))
            convlist.Add(New ConversionItem("arpent", 6555, StringTable.LookupString(73570415)))
            convlist.Add(New ConversionItem("ar", 100, StringTable.LookupString(73570732)))
            ' When a name comes from StringTable.LookupString, the numeric key is the only handle
            ' on that unit here. Replacing a key changes which display name this factor belongs
            ' to.
            convlist.Add(New ConversionItem(StringTable.LookupString(73570741), 3418.89))
            ' Factors are Double literals from 1.0E-52 up to 9.323994E+7. Ratios between units at
            ' the two extremes therefore depend on floating-point precision.
            convlist.Add(New ConversionItem("barn", 1.0E-28, StringTable.LookupString(73570765)))
            convlist.Add(New ConversionItem("board foot", 1.618743E+07))
            convlist.Add(New ConversionItem("circular inch", 0.00774192, StringTable.LookupString(73570799)))
            convlist.Add(New ConversionItem("circular mil", 5.067075E-10))
            convlist.Add(New ConversionItem("cong", 15176))
            convlist.Add(New ConversionItem("cuerda", 3930))
            convlist.Add(New ConversionItem("hectare", 10000))
            convlist.Add(New ConversionItem("manzana", 134200))
            convlist.Add(New ConversionItem("mu", 754000))
            convlist.Add(New ConversionItem("qing", 786000))
            convlist.Add(New ConversionItem("rood", 1011.7141056))
            convlist.Add(New ConversionItem("square arpent", 12900))
            convlist.Add(New ConversionItem("square perch", 5400))
            convlist.Add(New ConversionItem("square rod", 25.29285264))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569796), 40.47))
            convlist.Add(New ConversionItem("square chain", 404.68564224, StringTable.LookupString(73569827)))
            convlist.Add(New ConversionItem("square link", 0.040468564224, StringTable.LookupString(73569869)))
            convlist.Add(New ConversionItem("square kilometer", 1.0E+6))
            ' 2.589988E+6 is 640 acres (640 × 4046.8564224 = 2589988.110336) rounded to seven
            ' digits. Two StringTable entries further down reuse the same factor.
            convlist.Add(New ConversionItem("square mile", 2.589988E+6, StringTable.LookupString(73569915)))
            convlist.Add(New ConversionItem("kiloacre", 4046856.4224))
            convlist.Add(New ConversionItem(StringTable.LookupString(73570214), 1.48644864))
            convlist.Add(New ConversionItem(StringTable.LookupString(73570217), 2697.9042816))
            convlist.Add(New ConversionItem(StringTable.LookupString(73570245), 3930))
            convlist.Add(New ConversionItem(StringTable.LookupString(73570264), 2000))
            convlist.Add(New ConversionItem(StringTable.LookupString(73570285), 1000))
            convlist.Add(New ConversionItem(StringTable.LookupString(73570289), 32.15))
            convlist.Add(New ConversionItem(StringTable.LookupString(73570060), 47.03))
            convlist.Add(New ConversionItem(StringTable.LookupString(73570073), 5350))
            convlist.Add(New ConversionItem(StringTable.LookupString(73570099), 8150))
            convlist.Add(New ConversionItem(StringTable.LookupString(73570129), 10000, StringTable.LookupString(73570151)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73570153), 1.0E+7))
            convlist.Add(New ConversionItem(StringTable.LookupString(73570171), 4.86E+7))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569422), 647497))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569438), 5.0E+7))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569452), 2000))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569456), 5755))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569493), 1.62))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569510), 5755))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569523), 3600))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569281), 5754.64))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569311), 505.857))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569334), 154.26))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569358), 338))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569371), 716850))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569391), 2))
            ' These repeating decimals equal 2000/3 and 2000000/3 to the digits written, and each
            ' value appears twice in this block.
            convlist.Add(New ConversionItem(StringTable.LookupString(73569400), 666.6666666666666))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569674), 666666.6666666666))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569688), 666.6666666666666))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569705), 666666.6666666666))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569726), 400))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569749), 80937.13))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569752), 60000))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569773), 1600))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569786), 1011.7141056, StringTable.LookupString(73569549)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569559), 360))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569571), 99))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569596), 2.589988E+6, StringTable.LookupString(73569615)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569618), 1.0E-52))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569637), 100))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569650), 9.29, StringTable.LookupString(73568903)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73568905), 404.68564224, StringTable.LookupString(73568949)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73568952), 929.0304, StringTable.LookupString(73568949)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73568998), 400, StringTable.LookupString(73568949)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569018), 0.09290304, StringTable.LookupString(73568804)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73568815), 0.0929034116132748, StringTable.LookupString(73568804)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73568846), 40468.56))
            convlist.Add(New ConversionItem(StringTable.LookupString(73568859), 0.00064516, StringTable.LookupString(73569157)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569160), 0.0006451626, StringTable.LookupString(73569157)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569199), 0.040468564224, StringTable.LookupString(73569228)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569232), 0.09290304, StringTable.LookupString(73569228)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569263), 1.0E-6, StringTable.LookupString(73569031)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569034), 0.0001, StringTable.LookupString(73569058)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73569077), 1.0E+6, StringTable.LookupString(73569100)))
            ' cm_squared and mm_squared use 0.0001 and 1.0E-6, which are 0.01² and 0.001².
            ' StringTable entries just above have the same factors.
            convlist.Add(New ConversionItem("cm_squared", 0.0001, StringTable.LookupString(73569120)))
            convlist.Add(New ConversionItem("mm_squared", 1.0E-6))
            convlist.Add(New ConversionItem(StringTable.LookupString(73568386), 2.589988E+6, StringTable.LookupString(73568428)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73568439), 3.429904E+6, StringTable.LookupString(73568428)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73568474), 3.434291E+6, StringTable.LookupString(73568428)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73568506), 3.434531E+6, StringTable.LookupString(73568428)))
            convlist.Add(New ConversionItem(StringTable.LookupString(73568282), 2.589998E+6, StringTable.LookupString(73568428)))
            ' hide, hide of land and hide_of_land all use the square rod factor 25.29285264, so
            ' converting among the four gives a factor ratio of 1.
            convlist.Add(New ConversionItem("hide", 25.29285264))
            convlist.Add(New ConversionItem("hide of land", 25.29285264))
            convlist.Add(New ConversionItem("hide_of_land", 25.29285264, StringTable.LookupString(73568374)))
            convlist.Add(New ConversionItem("rod_p_2", 0.83612736, StringTable.LookupString(73568651)))
            ' 0.00064516 is 0.0254 squared, the same factor as another StringTable entry listed
            ' earlier.
            convlist.Add(New ConversionItem("inch_p_2", 0.00064516))
            convlist.Add(New ConversionItem("acre feet", 9.323994E+7, StringTable.LookupString(73568699)))
            convlist.Add(New ConversionItem("acre foot", 120000))
            convlist.Add(New ConversionItem("acre_ft", 121405.7))
            CV(convlist)
        End Sub

        ''' <summary>
        ''' Every argument, including otherArgs, is forwarded unchanged. The result and the
        ''' error_ocurred flag come entirely from the base method.
        ''' </summary>
        Public Overloads Function Convert(ByVal host As IConversionHost, ByVal fromType As Object, ByVal fromDimension As Object, ByVal toDimension As Object, _
                                          ByVal otherArgs As Object(), ByRef error_ocurred As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(host, fromType, fromDimension, toDimension, otherArgs, error_ocurred)
        End Function

        Public ReadOnly Property Name As String Implements IConversion.Name
            Get
                Return "Area"
            End Get
        End Property

        ''' <summary>
        ''' This works like the other conversions, except that an item is also set, which
        ''' Astronomical does not do.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim info As ConversionPair
            Dim my_url As String = "http://www.onlineconversion.com/square_footage_converter.htm"
            info.SetSourceName(Name)
            info.SetTargetName(my_url)
            info.SetOptions(GetConvertFromList.ToList)
            ' List.Find returns the first item whose unit name, after Trim, equals "m_squared"
            ' exactly; the comparison is case-sensitive. If no item matches, SetItem receives
            ' Nothing.
            info.SetItem(CVL.Find(Function(conv As ConversionItem) conv.GetUnit().GetName().Trim = "m_squared"))
            Return info

        End Function

        ''' <summary>
        ''' Built from CVL; GetConvertToList returns this same array, so both sides list the units
        ''' in constructor order.
        ''' </summary>
        Public Overloads Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(CVL)
        End Function

        Public Overloads Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function

        Public Sub Initialize(ByRef host As IConversionHost) Implements IConversion.Initialize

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

        Public Sub BeforeSave(ByRef data As ConversionRequest, ByVal host As IConversionHost) Implements IConversion.BeforeSave

        End Sub

        Public Sub AfterOpen(data As ConversionRequest, host As IConversionHost) Implements IConversion.AfterOpen

        End Sub

        Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing, yet Convert still forwards otherArgs to the base method unchanged.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class


End Namespace
