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
    ''' Thermal resistivity category, with factors stated against the rsKelvinMetresperWatt entry.
    ''' </summary>
    <System.Serializable()> _
    Public NotInheritable Class ThermalResistance
        Inherits NumericalConversion
        Implements IConversion
        ''' <summary>
        ''' Delegates unchanged to the inherited NumericalConversion.Convert. Any error flag the
        ''' base sets returns through the ByRef showerror.
        ''' </summary>
        Public Function Convert(ByVal form As ConversionSession, ByVal from As Object, ByVal what As Object, ByVal [to] As Object, ByVal otherargs() As Object, ByRef showerror As Boolean) As Conversions.ConversionResult Implements Conversions.IConversion.Convert
            Return MyBase.Convert(form, from, what, [to], otherargs, showerror)
        End Function
        ''' <summary>
        ''' The same text becomes the info's source name in GetConversionInfo.
        ''' </summary>
        Public ReadOnly Property Name() As String Implements Conversions.IConversion.Name
            Get
                Return "Thermal Resistivity"
            End Get
        End Property
        ''' <summary>
        ''' Unlike categories without a default, this one also calls SetItem, after SetOptions, to
        ''' preselect an entry.
        ''' </summary>
        Public Function GetConversionInfo() As Conversions.ConversionInfo Implements Conversions.IConversion.GetConversionInfo
            Dim info As New Conversions.ConversionInfo
            Dim description As String = "Thermal resistivity is a measure of a material's ability to resist heat flow or transfer."
            info.SetSourceName(Name)
            info.SetTargetName(description)
            info.SetOptions(GetConvertFromList.ToList)
            ' The trimmed PluralName must equal the literal exactly. Find yields Nothing if the
            ' resource text changes, and the first match if two units share the name.
            info.SetItem(GetConversions.Find(Function(u) u.GetUnit().PluralName.Trim = "Kelvin-Metres per Watt"))
            Return info
        End Function
        ''' <summary>
        ''' The display names follow the list handed to SetConversions in the constructor.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements Conversions.IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetConversions)
        End Function
        ''' <summary>
        ''' The target list is identical to the source list.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements Conversions.IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function
        ''' <summary>
        ''' Empty. No per-session setup is needed.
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
        ''' Empty hooks. Neither this nor AfterOpen reads or changes the request.
        ''' </summary>
        Public Sub BeforeSave(ByRef request As ConversionRequest, ByVal form As ConversionSession) Implements Conversions.IConversion.BeforeSave

        End Sub
        Public Sub AfterOpen(ByVal request As ConversionRequest, ByVal form As ConversionSession) Implements Conversions.IConversion.AfterOpen

        End Sub
        ''' <summary>
        ''' Factors are literals, so no network is needed.
        ''' </summary>
        Public ReadOnly Property NeedsInternet() As Boolean Implements Conversions.IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property
        ''' <summary>
        ''' Nothing, not an empty array. The category defines no extra arguments.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements Conversions.IConversion.DefineOtherArgs
            Return Nothing
        End Function
        ''' <summary>
        ''' Empty. It has nothing to undo from Initialize.
        ''' </summary>
        Public Sub DeInitialize(ByRef form As ConversionSession) Implements Conversions.IConversion.DeInitialize

        End Sub
        ''' <summary>
        ''' The factor-1 rsKelvinMetresperWatt entry is the one that GetConversionInfo's SetItem
        ''' looks for by plural name.
        ''' </summary>
        Public Sub New()
            Dim list As New List(Of Conversions.ConversionItem)
            list.Add(New ConversionItem(My.Resources.rsKelvinMetresperWatt, 1, CType(My.Resources.rsKm, Unit)))
            ' 0.01 against the factor-1 first entry gives a ratio of 100.
            list.Add(New ConversionItem(My.Resources.rsKelvinCentimetresPerWatt, 0.01, CType(My.Resources.rsKelvincm, Unit)))
            ' This entry and the next share the rshft unit, and the last two share rsWh. Unit name
            ' lookups return whichever of each pair comes first.
            list.Add(New ConversionItem(My.Resources.rsHourSquareFootDegreeFahrenheitBTU, 1.895634241, CType(My.Resources.rshft, Unit)))
            ' 6.93347 / 1.895634241 ≈ 3.6576, which is the ratio between this entry and the one
            ' above.
            list.Add(New ConversionItem(My.Resources.rsSquareFootHourDegreeFahrenheitInchBTU, 6.93347, CType(My.Resources.rshft, Unit)))
            ' 0.859845 against the factor-1 first entry gives a ratio of about 1.163 in the other
            ' direction.
            list.Add(New ConversionItem(My.Resources.rshmC, 0.859845, CType(My.Resources.rsWh, Unit)))
            ' Its factor, 0.01, equals rsKelvinCentimetresPerWatt's factor, so those two entries
            ' convert 1:1 even though their units differ.
            list.Add(New ConversionItem(My.Resources.rsCMCW, 0.01, CType(My.Resources.rsWh, Unit)))
            ' Must follow all Add calls. The list is handed over once, at construction.
            SetConversions(list)
        End Sub
    End Class
End Namespace
