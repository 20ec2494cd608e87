' Turns a chosen time zone into the current wall-clock time there, plus that zone's offset from
' the local zone, as text. The target list and the zone lookup in Convert both draw on one
' snapshot of the system time zones, taken when the instance is created. A display name picked
' from the list is therefore matched against the same set. Convert always starts from the present
' moment. Initialize and DeInitialize work as a pair: the first locks the unit-name box and
' subscribes a handler on the main form's other-arguments control, and the second undoes both.
Imports System.Windows.Forms
Imports System.Collections.Generic, System.Text, System.ComponentModel
Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D, System.Drawing.Imaging, ExtendedRichTextBoxWinForms
Imports ComponentFactory.Krypton.Toolkit
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports ThirstyCrow.WinForms.Controls
Imports DevExpress.XtraEditors.Controls
Imports Universal_Converter_3.Conversions
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.Filtering
Imports ExtRTB
Imports rt = Universal_Converter_3.My.Resources

Namespace Conversions
    <Serializable()>
    Public NotInheritable Class TimeZone
        Inherits NonNumericalConversion
        Implements IConversion
        ''' <summary>
        ''' Snapshot of the system zones, read once per instance; zones added to the machine later
        ''' are not seen until a new instance is made.
        ''' </summary>
        Dim timeZoneList As ReadOnlyCollection(Of System.TimeZoneInfo) = New ReadOnlyCollection(Of System.TimeZoneInfo)(System.TimeZoneInfo.GetSystemTimeZones())
        Public Sub New()
            ' Starts empty; GetConvertFromList replaces it with the single source item each time
            ' it runs.
            GetConversions = New List(Of Conversions.ConversionItem)
        End Sub
        Public Function Convert(ByVal form As ConversionSession, ByVal from As Object, ByVal what As Object, ByVal [to] As Object, ByVal otherargs() As Object, ByRef showerror As Boolean) As Conversions.ConversionResult Implements Conversions.IConversion.Convert
            Dim fromd As String = String.Empty
            Dim tod As String = String.Empty
            ' Assigning an Object to a String converts late-bound. A value that cannot become a
            ' String throws InvalidCastException, which is reported as an invalid entry rather
            ' than through the general error reporter.
            Try
                fromd = what
                tod = [to]
            Catch ice As InvalidCastException
                form.ShowInvalidEntryError(Me)
                showerror = True
                Return Nothing
            Catch ex As Exception
                ErrorReporter.ShowError(Me, ex)
                showerror = True
                Return Nothing
            End Try

            ' The local current time is the starting point, so the result depends on when Convert
            ' runs, including the daylight-saving state on both sides.
            Dim fromdate = DateTimeOffset.Now
            ' Matches the target by display name, ignoring case. ElementAtOrDefault(0) gives
            ' Nothing when no zone matches, which leads to the invalid-entry branch below.
            Dim targetZone As System.TimeZoneInfo = timeZoneList.Where(Function(tz) tz.DisplayName.ToLower = tod.ToLower).ElementAtOrDefault(0)
            If targetZone Is Nothing Then
                form.ShowInvalidEntryError(Me)
                showerror = True
                Return Nothing
            End If
            ' The same instant expressed in the target zone, so only the offset differs from
            ' fromdate.
            Dim todate As DateTimeOffset = System.TimeZoneInfo.ConvertTime(fromdate, targetZone)
            ' The offset is relative to the local zone, not to UTC. Local +01:00 and target +05:30
            ' give 4h30m, so Hours is 4 and Minutes is 30.
            Dim diff As TimeSpan = todate.Offset.Subtract(fromdate.Offset)


            ' Hours and Minutes are joined with the rsDot resource. For a negative diff both parts
            ' carry their own sign: -3h30m gives -3 and -30 before the replacements below rewrite
            ' the text.
            Dim OffUTC As String = diff.Hours.ToString & rt.rsDot & diff.Minutes.ToString
            OffUTC = OffUTC.Replace(rt.rsPlus, rt.rsDot)
            OffUTC = OffUTC.Replace(rt.rsMinus, rt.rsEmpty)
            OffUTC = OffUTC.Replace(rt.rsZero, rt.rsEmpty)
            If OffUTC.EndsWith(rt.rsDot & rt.rsDot) Then
                OffUTC = OffUTC.Split(rt.rsDot)(0)
            End If
            If OffUTC.StartsWith(rt.rsZero) Then
                OffUTC = OffUTC.Substring(1) & rt.rsDot & rt.rs00
            Else
                OffUTC &= rt.rsDotZero
            End If
            ' The sign is restored from diff itself rather than from the text, because rsMinus was
            ' replaced out above.
            If diff < TimeSpan.Zero Then
                OffUTC = rt.rsMinus & OffUTC
            End If

            ' The result text is the target time formatted with the rsCommaSpace format resource,
            ' with leading rsZero characters trimmed. The offset and the rsHour resource follow,
            ' separated by rsSpace. No second value is supplied.
            Return New ConversionResult(todate.ToString(rt.rsCommaSpace).TrimStart(rt.rsZero) & rt.rsSpace & OffUTC & rt.rsSpace & rt.rsHour, Nothing)
        End Function
        Public ReadOnly Property Name() As String Implements Conversions.IConversion.Name
            Get
                Return "Time Zone"
            End Get
        End Property
        Public Function GetConversionInfo() As Conversions.ConversionInfo Implements Conversions.IConversion.GetConversionInfo
            Dim info As New Conversions.ConversionInfo
            Dim description As String = "How time, particularly during the day, differs from one location to another."
            info.SetSourceName(Name)
            info.SetTargetName(description)
            info.SetOptions(GetConvertFromList.ToList)
            Return info
        End Function
        Public Function GetConvertFromList() As String() Implements Conversions.IConversion.GetConvertFromList
            Dim list As New List(Of Conversions.ConversionItem)
            ' The source side offers exactly one item, and it is rebuilt on each call.
            list.Add(New ConversionItem(rt.rsLabelItemTick20Minutes, -1))
            GetConversions = list
            Return ConversionItem.BuildDisplayNames(GetConversions)
        End Function
        Public Function GetConvertToList() As String() Implements Conversions.IConversion.GetConvertToList
            ' Each system zone becomes an item named by its DisplayName, the same text Convert
            ' compares against.
            Return ConversionItem.BuildDisplayNames((From t In timeZoneList Select New Conversions.ConversionItem(t.DisplayName, -1)).ToList)
        End Function
        Public Sub Initialize(ByRef form As ConversionSession) Implements Conversions.IConversion.Initialize
            ' The unit-name box is made read-only because OnZoneSelectionChanged sets its text.
            My.Forms.MainForm.CElement_IUnitName.Properties.ReadOnly = True
            AppUtilities.ClearInputTooltip()
            ' Calling Initialize again without the matching RemoveHandler in DeInitialize would
            ' attach a second copy of this handler.
            AddHandler My.Forms.MainForm.CElement_otherArgs.SelectedIndexChanged, AddressOf OnZoneSelectionChanged
        End Sub

        ''' <summary>
        ''' Mirrors the selected zone's text into the locked unit-name box.
        ''' </summary>
        Public Sub OnZoneSelectionChanged(sender As Object, e As EventArgs)
            My.Forms.MainForm.CElement_IUnitName.Text = My.Forms.MainForm.CElement_otherArgs.Text
        End Sub

        Public ReadOnly Property GetExtraInfo() As String Implements Conversions.IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property
        ''' <summary>
        ''' Saving uses the default open and save handling, and BeforeSave and AfterOpen add
        ''' nothing.
        ''' </summary>
        Public ReadOnly Property SupportsSave() As Boolean Implements Conversions.IConversion.SupportsSave
            Get
                Return True
            End Get
        End Property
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
        Public Sub BeforeSave(ByRef request As ConversionRequest, ByVal form As ConversionSession) Implements Conversions.IConversion.BeforeSave

        End Sub
        Public Sub AfterOpen(ByVal request As ConversionRequest, ByVal form As ConversionSession) Implements Conversions.IConversion.AfterOpen

        End Sub
        Public ReadOnly Property NeedsInternet() As Boolean Implements Conversions.IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property
        Public Function DefineOtherArgs() As String() Implements Conversions.IConversion.DefineOtherArgs
            Return Nothing
        End Function
        Public Sub DeInitialize(ByRef form As ConversionSession) Implements Conversions.IConversion.DeInitialize
            My.Forms.MainForm.CElement_IUnitName.Properties.ReadOnly = False
            AppUtilities.ShowInputTooltip()
            ' RemoveHandler with AddressOf on this same instance finds the delegate added in
            ' Initialize; a different TimeZone instance would not remove it.
            RemoveHandler My.Forms.MainForm.CElement_otherArgs.SelectedIndexChanged, AddressOf OnZoneSelectionChanged
        End Sub
    End Class
End Namespace
