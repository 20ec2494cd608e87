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
    ''' Torque category. Factors are relative to the rsNewtonMetre entry, which has factor 1.
    ''' </summary>
    <System.Serializable()> _
    Public NotInheritable Class Torque
        Inherits NumericalConversion
        Implements IConversion
        ''' <summary>
        ''' Passes everything unchanged to the inherited NumericalConversion.Convert. The ByRef
        ''' showerror returns whatever flag the base sets.
        ''' </summary>
        Public Function Convert(ByVal form As ConversionSession, ByVal from As Object, ByVal what As Object, ByVal [to] As Object, ByVal otherargs() As Object, ByRef showerror As Boolean) As Conversions.ConversionResult Implements Conversions.IConversion.Convert
            Return MyBase.Convert(form, from, what, [to], otherargs, showerror)
        End Function
        ''' <summary>
        ''' Also passed to SetSourceName in GetConversionInfo.
        ''' </summary>
        Public ReadOnly Property Name() As String Implements Conversions.IConversion.Name
            Get
                Return "Torque"
            End Get
        End Property
        ''' <summary>
        ''' Builds a fresh ConversionInfo on each call. The description comes from a resource, not a
        ''' literal.
        ''' </summary>
        Public Function GetConversionInfo() As Conversions.ConversionInfo Implements Conversions.IConversion.GetConversionInfo
            Dim info As New Conversions.ConversionInfo
            ' A resource string, so its text changes with the resource file and not with this
            ' code.
            Dim description As String = My.Resources.rsTorqueDescription
            info.SetSourceName(Name)
            info.SetTargetName(description)
            info.SetOptions(GetConvertFromList.ToList)
            ' The trimmed PluralName must match the literal exactly. Find returns Nothing if none
            ' does, and the first in list order if several do.
            info.SetItem(GetConversions.Find(Function(u) u.GetUnit().PluralName.Trim = "Newton Metres"))
            Return info
        End Function
        ''' <summary>
        ''' Names come from the list set in the constructor, after MakeUnitsNoAbbr has run on it.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements Conversions.IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetConversions)
        End Function
        ''' <summary>
        ''' Identical to the source list.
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
        ''' Empty hooks. The request is neither read nor changed.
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
        ''' Nothing, not an empty array. The category has no extra arguments.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements Conversions.IConversion.DefineOtherArgs
            Return Nothing
        End Function
        ''' <summary>
        ''' Empty. Nothing to undo.
        ''' </summary>
        Public Sub DeInitialize(ByRef form As ConversionSession) Implements Conversions.IConversion.DeInitialize

        End Sub
        Public Sub New()
            Dim list As New List(Of Conversions.ConversionItem)
            ' The factor-1 entry. Its resource is also passed to MakeUnitsNoAbbr after
            ' SetConversions.
            list.Add(New ConversionItem(My.Resources.rsNewtonMetre, 1, CType(My.Resources.rsNetwonMetres, Unit)))
            ' These three entries share the rsKilopoundForce unit, so that unit does not identify
            ' one of them.
            list.Add(New ConversionItem(My.Resources.rsCentinewtonmetre, 0.01, CType(My.Resources.rsKilopoundForce, Unit)))
            list.Add(New ConversionItem(My.Resources.rsCentristokesmetre, 9964.020000005, CType(My.Resources.rsKilopoundForce, Unit)))
            ' 9,806.65 is also rsTonneForcem's factor, so those two entries convert 1:1.
            list.Add(New ConversionItem(My.Resources.rsCentipoisemetre, 9806.65, CType(My.Resources.rsKilopoundForce, Unit)))
            ' This factor and the rsNewtonCm one (0.01) differ by exactly 10.
            list.Add(New ConversionItem(My.Resources.rsNMm, 0.001, CType(My.Resources.rsKgThreeDotM, Unit)))
            ' 1.0E-06 against rsNMm's 0.001 gives a ratio of 1,000.
            list.Add(New ConversionItem(My.Resources.rsMicroNm, 1.0E-06, CType(My.Resources.rsNM, Unit)))
            list.Add(New ConversionItem(My.Resources.rsPdms2, 0.138254954376, CType(My.Resources.rstfts2, Unit)))
            ' 0.00706155181422604 × 12 ≈ 0.0847386217707125, so this entry and the next convert at
            ' a ratio of 12.
            list.Add(New ConversionItem(My.Resources.rsOunceForcein, 0.00706155181422604, CType(My.Resources.rsOzFin, Unit)))
            list.Add(New ConversionItem(My.Resources.rsOunceForceft, 0.0847386217707125, CType(My.Resources.rsOzFft, Unit)))
            ' 0.0000001 = 1E-7. Against the factor-1 rsNewtonMetre entry the ratio is 10,000,000.
            list.Add(New ConversionItem(My.Resources.rsDynecm, 0.0000001, CType(My.Resources.rsDynecm_lower, Unit)))
            ' × 1,000 gives rsKiloponentMetre's 9.80665, and × 1,000,000 gives rsTonneForcem's
            ' 9,806.65.
            list.Add(New ConversionItem(My.Resources.rsPondFp, 0.00980665, CType(My.Resources.rsPond, Unit)))
            list.Add(New ConversionItem(My.Resources.rsTonneForcem, 9806.65, CType(My.Resources.rsTonneForcemUnit, Unit)))
            list.Add(New ConversionItem(My.Resources.rsNewtonCm, 0.01, CType(My.Resources.rsNewtonCmUnit, Unit)))
            ' 98.0665 = 9,806.65 / 100, so this entry and rsTonneForcem convert at a ratio of 100.
            list.Add(New ConversionItem(My.Resources.rsTonneForceSteelcm, 98.0665, CType(My.Resources.rstonneforcesteel, Unit)))
            list.Add(New ConversionItem(My.Resources.rsKiloponentMetre, 9.80665, CType(My.Resources.rskgfm, Unit)))
            ' 0.00706155181422604 × 16 ≈ 0.112984829, so this entry and rsOunceForcein convert at
            ' a ratio of 16.
            list.Add(New ConversionItem(My.Resources.rsPoundForceInch, 0.112984829027617, CType(My.Resources.rslbfmultiplyInch, Unit)))
            ' All entries must be added before this call, because MakeUnitsNoAbbr reads the list
            ' it stores.
            SetConversions(list)
            ' Reads GetConversions, so it must stay after SetConversions.
            ConversionCatalog.MakeUnitsNoAbbr(GetConversions, {My.Resources.rsNewtonMetre})
        End Sub
    End Class
End Namespace
