Imports System.Windows.Forms
Imports System.Collections.Generic, System.Text, System.ComponentModel
Imports System.Drawing.Drawing2D, System.Drawing.Imaging, ExtendedRichTextBoxWinForms
Imports ComponentFactory.Krypton.Toolkit
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports ThirstyCrow.WinForms.Controls
Imports DevExpress.XtraEditors.Controls
Imports Universal_Converter_3.Conversions
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.Filtering
Namespace Conversions
    ''' <summary>
    ''' Time category. Factors are relative to rsSecond, the only entry with factor 1. Entries
    ''' without a Unit argument use the two-argument ConversionItem constructor.
    ''' </summary>
    <System.Serializable()> _
    Public NotInheritable Class Time
        Inherits NumericalConversion
        Implements IConversion
        ''' <summary>
        ''' Forwards every argument to the inherited NumericalConversion.Convert. The ByRef
        ''' showerror carries back whatever the base sets.
        ''' </summary>
        Public Function Convert(ByVal form As ConversionSession, ByVal from As Object, ByVal what As Object, ByVal [to] As Object, ByVal otherargs() As Object, ByRef showerror As Boolean) As Conversions.ConversionResult Implements Conversions.IConversion.Convert
            Return MyBase.Convert(form, from, what, [to], otherargs, showerror)
        End Function
        ''' <summary>
        ''' Also used as the info's source name in GetConversionInfo.
        ''' </summary>
        Public ReadOnly Property Name() As String Implements Conversions.IConversion.Name
            Get
                Return "Time"
            End Get
        End Property
        ''' <summary>
        ''' Builds a new ConversionInfo with name, description, options and a default item, in that
        ''' order.
        ''' </summary>
        Public Function GetConversionInfo() As Conversions.ConversionInfo Implements Conversions.IConversion.GetConversionInfo
            Dim info As New Conversions.ConversionInfo
            Dim description As String = "Time and periods of time."
            info.SetSourceName(Name)
            info.SetTargetName(description)
            info.SetOptions(GetConvertFromList.ToList)
            ' Exact match on the trimmed PluralName. Find returns Nothing when no entry's plural
            ' name equals the literal.
            info.SetItem(GetConversions.Find(Function(u) u.GetUnit().PluralName.Trim = "Second"))
            Return info
        End Function
        ''' <summary>
        ''' Built from the entries set in the constructor, after MakeUnitsNoAbbr has processed them.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements Conversions.IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetConversions)
        End Function
        ''' <summary>
        ''' Source and target lists are the same.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements Conversions.IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function
        ''' <summary>
        ''' Empty. No setup per session.
        ''' </summary>
        Public Sub Initialize(ByRef form As ConversionSession) Implements Conversions.IConversion.Initialize

        End Sub
        Public ReadOnly Property GetExtraInfo() As String Implements Conversions.IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property
        ''' <summary>
        ''' True, so this category reports that it can be saved.
        ''' </summary>
        Public ReadOnly Property SupportsSave() As Boolean Implements Conversions.IConversion.SupportsSave
            Get
                Return True
            End Get
        End Property
        ''' <summary>
        ''' Both override flags return False, so this category claims neither open nor save.
        ''' </summary>
        Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements Conversions.IConversion.OverrideDefaultOpen
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property OverrideDefaultSave() As Boolean Implements Conversions.IConversion.OverrideDefaultSave
            Get
                Return False
            End Get
        End Property
        ''' <summary>
        ''' Empty save and open hooks. The request passes through untouched.
        ''' </summary>
        Public Sub BeforeSave(ByRef request As ConversionRequest, ByVal form As ConversionSession) Implements Conversions.IConversion.BeforeSave

        End Sub
        Public Sub AfterOpen(ByVal request As ConversionRequest, ByVal form As ConversionSession) Implements Conversions.IConversion.AfterOpen

        End Sub
        ''' <summary>
        ''' All factors are literals, so no network is needed.
        ''' </summary>
        Public ReadOnly Property NeedsInternet() As Boolean Implements Conversions.IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property
        ''' <summary>
        ''' Nothing rather than an empty array. The category has no extra arguments.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements Conversions.IConversion.DefineOtherArgs
            Return Nothing
        End Function
        ''' <summary>
        ''' Empty. Nothing to release.
        ''' </summary>
        Public Sub DeInitialize(ByRef form As ConversionSession) Implements Conversions.IConversion.DeInitialize

        End Sub
        Public Sub New()
            Dim list As New List(Of Conversions.ConversionItem)
            ' The factor-1 entry. Its resource is also the one passed to MakeUnitsNoAbbr at the
            ' end of the constructor.
            list.Add(New ConversionItem(My.Resources.rsSecond, 1, CType(My.Resources.rss, Unit)))
            ' 3.15576E+9 = 100 × 31,557,600, where 31,557,600 = 365.25 × 86,400. The
            ' 3.15576E+8 and 3.15576E+10 literals below are ×10 and ×1000 of the same base.
            list.Add(New ConversionItem(My.Resources.rsJulianCentury, 3.15576E+9))
            ' 86,400 = 24 × 3,600.
            list.Add(New ConversionItem(My.Resources.rsDayrd, 86400, CType(My.Resources.rsd, Unit)))
            list.Add(New ConversionItem(My.Resources.rsJulianDecade, 3.15576E+8))
            ' 7,200 is twice the 3,600 of the hour entry.
            list.Add(New ConversionItem(My.Resources.rsScaphe, 7200))
            list.Add(New ConversionItem(My.Resources.rsSaros, 568971743))
            list.Add(New ConversionItem(My.Resources.rsMetonCycle, 599594400))
            ' 1.2096 is exactly 10^-6 of rsFortnight14days' factor, 14 × 86,400 = 1,209,600.
            list.Add(New ConversionItem(My.Resources.rsMicrofortnight, 1.2096))
            list.Add(New ConversionItem(My.Resources.rsHourhWord, 3600, CType(My.Resources.rsHourhWordUnit, Unit)))
            ' Products of Integer literals are evaluated as Integer constants. The largest here,
            ' 365*3600*24*15 = 473,040,000, is well under the Int32 maximum of 2,147,483,647. A
            ' multiplier above 68 is a compile-time overflow unless a literal is made Long or
            ' Double.
            list.Add(New ConversionItem(My.Resources.rsGalacticYear, 7.258248E+15))
            ' Both this factor and the next are far below 1, so converting seconds into these
            ' units gives very large numbers.
            list.Add(New ConversionItem(My.Resources.rsShake, 1.0E-8))
            list.Add(New ConversionItem(My.Resources.rsPlanck, 5.391247E-44))
            list.Add(New ConversionItem(My.Resources.rsJulianMillennium, 3.15576E+10))
            ' 365 × 3,600 × 24 × 5 = 157,680,000, which is five times rsYearcommon's factor.
            list.Add(New ConversionItem(My.Resources.rsIndianYear, 365 * 3600 * 24 * 5))
            ' This literal and the next are whole seconds. They differ by 27.
            list.Add(New ConversionItem(My.Resources.rsTropicalYear70BC, 31556925))
            list.Add(New ConversionItem(My.Resources.rsAverageGregorianYear, 31556952, CType(My.Resources.rsAverageGregorianYearUnit, Unit)))
            ' The only non-integer factor among the month-scale entries.
            list.Add(New ConversionItem(My.Resources.rsSynodicMonth, 2551442.9))
            ' 28 × 86,400 = 2,419,200. The next three lines step by 86,400 each.
            list.Add(New ConversionItem(My.Resources.rs28DayMonth, 28 * 24 * 60 * 60))
            list.Add(New ConversionItem(My.Resources.rs29DayMonth, 29 * 24 * 60 * 60))
            list.Add(New ConversionItem(My.Resources.rs30dayMonth, 30 * 24 * 60 * 60))
            list.Add(New ConversionItem(My.Resources.rs31DayMonth, 31 * 24 * 60 * 60))
            ' 365 × 86,400 = 31,536,000.
            list.Add(New ConversionItem(My.Resources.rsYearcommon, 365 * 24 * 3600))
            ' 90 × 86,400 = 7,776,000.
            list.Add(New ConversionItem(My.Resources.rsChineseElectionInterval, 90 * 24 * 60 * 60))
            ' 366 × 86,400 = 31,622,400, which is 86,400 more than the common year above.
            list.Add(New ConversionItem(My.Resources.rsLeapYear, 366 * 24 * 3600))
            ' The same product as the next entry, 604,800, so these two entries convert 1:1.
            list.Add(New ConversionItem(My.Resources.rsLuniSolarYear, 7 * 24 * 3600))
            ' 7*24*3600 = 604,800.
            list.Add(New ConversionItem(My.Resources.rsJulianweek7DaysYear, 7 * 24 * 3600))
            ' 14 × 86,400 = 1,209,600, twice the week entries.
            list.Add(New ConversionItem(My.Resources.rsFortnight14days, 14 * 24 * 3600))
            ' 31,556,930, this line's 31,556,950 and rsAverageGregorianYear's 31,556,952 lie
            ' within 22 of each other, so conversions among them come out close to 1.
            list.Add(New ConversionItem(My.Resources.rsQuarter, 31556930))
            list.Add(New ConversionItem(My.Resources.rsLudicrousSpeed, 31556950))
            ' The same literal as rsJulianDecade, so these two entries convert 1:1.
            list.Add(New ConversionItem(My.Resources.rsDecadeJulian, 3.15576E+8))
            ' 2.209032E+8 = 7 × 3.15576E+7.
            list.Add(New ConversionItem(My.Resources.rsSeptennialJulian, 2.209032E+8))
            ' 365 × 86,400 × 8 = 252,288,000. The next line gives 283,824,000 with × 9.
            list.Add(New ConversionItem(My.Resources.rsExcellerated, 365 * 3600 * 24 * 8))
            list.Add(New ConversionItem(My.Resources.rsHyperSpeed, 365 * 3600 * 24 * 9))
            list.Add(New ConversionItem(My.Resources.rsLightningtime, 365 * 3600 * 24 * 15))
            ' Everything added above becomes the category's list here. GetConversions reads it
            ' from this point on.
            SetConversions(list)
            ' Reads GetConversions, so it has to follow SetConversions.
            ConversionCatalog.MakeUnitsNoAbbr(GetConversions, {My.Resources.rsSecond})
        End Sub
    End Class
End Namespace
