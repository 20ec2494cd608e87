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
    ''' Font size category. rsPoint has factor 1 and no Unit, and the other factors are relative to
    ''' it.
    ''' </summary>
    <System.Serializable()> _
    Public NotInheritable Class Typography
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
        ''' Also used as the source name in GetConversionInfo.
        ''' </summary>
        Public ReadOnly Property Name() As String Implements Conversions.IConversion.Name
            Get
                Return "Font Size"
            End Get
        End Property
        ''' <summary>
        ''' Builds a new ConversionInfo per call, with no description text and no default item.
        ''' </summary>
        Public Function GetConversionInfo() As Conversions.ConversionInfo Implements Conversions.IConversion.GetConversionInfo
            Dim info As New Conversions.ConversionInfo
            ' No description text is given for this category.
            Dim description As String = ""
            info.SetSourceName(Name)
            info.SetTargetName(description)
            ' No SetItem call follows, so this info has no preselected item.
            info.SetOptions(GetConvertFromList.ToList)
            Return info
        End Function
        ''' <summary>
        ''' Built from the list handed to SetConversions in the constructor.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements Conversions.IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetConversions)
        End Function
        ''' <summary>
        ''' The same list as GetConvertFromList.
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
        ''' Empty hooks. The request is passed through untouched.
        ''' </summary>
        Public Sub BeforeSave(ByRef request As ConversionRequest, ByVal form As ConversionSession) Implements Conversions.IConversion.BeforeSave

        End Sub
        Public Sub AfterOpen(ByVal request As ConversionRequest, ByVal form As ConversionSession) Implements Conversions.IConversion.AfterOpen

        End Sub
        ''' <summary>
        ''' Literal factors only, so no network is needed.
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
            ' Uses the two-argument constructor, so this base entry has no Unit.
            list.Add(New ConversionItem(My.Resources.rsPoint, 1))
            ' 12 against rsPoint's 1 gives a ratio of 12.
            list.Add(New ConversionItem(My.Resources.rsPica, 12, CType(My.Resources.rsPicaUnit, Unit)))
            ' This entry and the next share 12.789, so they convert 1:1. Against rsPica the ratio
            ' is 12.789 / 12 ≈ 1.0658.
            list.Add(New ConversionItem(My.Resources.rsCiceroFrench, 12.789, CType(My.Resources.rsct, Unit)))
            list.Add(New ConversionItem(My.Resources.rsCiceroDidot, 12.789, CType(My.Resources.rskt, Unit)))
            ' The next entry's 240 is twice this 120.
            list.Add(New ConversionItem(My.Resources.rsCharacterWidth, 120))
            list.Add(New ConversionItem(My.Resources.rsCharacterWidthCJK, 240))
            ' 0.072 against rsPoint gives a ratio of about 13.89 in the other direction.
            list.Add(New ConversionItem(My.Resources.rsThou, 0.072))
            ' 15 / 0.05 = 300, which is the ratio between this entry and rsTwip on the next line.
            list.Add(New ConversionItem(My.Resources.rsTwip15, 15))
            list.Add(New ConversionItem(My.Resources.rsTwip, 0.05, CType(My.Resources.rsT, Unit)))
            ' This entry and the next share the rsp unit, and the three entries after them share
            ' rsM. A Unit is not unique to one entry.
            list.Add(New ConversionItem(My.Resources.rsPix, 0.75, CType(My.Resources.rsp, Unit)))
            ' Factor 1 equals rsPoint's, so this entry and rsPoint convert 1:1. Against rsPix the
            ' ratio is 1 / 0.75 ≈ 1.333.
            list.Add(New ConversionItem(My.Resources.rsMac, 1, CType(My.Resources.rsp, Unit)))
            ' This entry and the next share factor 20, so they convert 1:1.
            list.Add(New ConversionItem(My.Resources.rsMK, 20, CType(My.Resources.rsM, Unit)))
            list.Add(New ConversionItem(My.Resources.rsPSK, 20, CType(My.Resources.rsM, Unit)))
            ' 19.925280199 is almost exactly 2 × 9.9626401, the factor of rsCyb below.
            list.Add(New ConversionItem(My.Resources.rsPC, 19.925280199, CType(My.Resources.rsM, Unit)))
            list.Add(New ConversionItem(My.Resources.rsCyb, 9.9626401))
            ' Only the entries added above are available. No default item is set for this
            ' category.
            SetConversions(list)
        End Sub
    End Class
End Namespace
