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
    ''' Thermal expansion category. Each entry carries a single factor and no offset, so only ratios
    ''' between entries matter.
    ''' </summary>
    <System.Serializable()> _
    Public NotInheritable Class ThermalExpansion
        Inherits NumericalConversion
        Implements IConversion
        ''' <summary>
        ''' Hands all six arguments unchanged to the inherited NumericalConversion.Convert. Because
        ''' showerror is ByRef, whatever the base sets in it reaches this method's caller.
        ''' </summary>
        Public Function Convert(ByVal form As ConversionSession, ByVal from As Object, ByVal what As Object, ByVal [to] As Object, ByVal otherargs() As Object, ByRef showerror As Boolean) As Conversions.ConversionResult Implements Conversions.IConversion.Convert
            Return MyBase.Convert(form, from, what, [to], otherargs, showerror)
        End Function
        ''' <summary>
        ''' GetConversionInfo passes this same text to SetSourceName, so renaming it also changes
        ''' the info's source name.
        ''' </summary>
        Public ReadOnly Property Name() As String Implements Conversions.IConversion.Name
            Get
                Return "Thermal Expansion Coefficient"
            End Get
        End Property
        ''' <summary>
        ''' Each call builds a new ConversionInfo with three parts: this category's name, the
        ''' description text and the option list. Callers do not share one instance.
        ''' </summary>
        Public Function GetConversionInfo() As Conversions.ConversionInfo Implements Conversions.IConversion.GetConversionInfo
            Dim info As New Conversions.ConversionInfo
            ' "coeﬃcient" here uses a single ligature character, so a plain-text search for
            ' "coefficient" will not match this string.
            Dim description As String = "The thermal expansion coeﬃcient(α) is the ratio of the relative change in length ( or volume) to the change in temperature. For more information, visit expansion coefficient."
            info.SetSourceName(Name)
            ' The target-name slot carries the long description text, not the name of a unit.
            info.SetTargetName(description)
            ' No SetItem call follows, so unlike categories that pick a default unit, this info
            ' carries no preselected item.
            info.SetOptions(GetConvertFromList.ToList)
            ' Options come from GetConvertFromList, so they follow the entries the constructor
            ' passed to SetConversions.
            Return info
        End Function
        ''' <summary>
        ''' Built from GetConversions. It reflects only what the constructor passed to
        ''' SetConversions.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements Conversions.IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetConversions)
        End Function
        ''' <summary>
        ''' Shares GetConvertFromList's source, so every name offered as a source is also offered as
        ''' a target, including the same one.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements Conversions.IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function
        ''' <summary>
        ''' Empty. The category needs no setup for a session, and the ByRef form is left unchanged.
        ''' </summary>
        Public Sub Initialize(ByRef form As ConversionSession) Implements Conversions.IConversion.Initialize

        End Sub
        ''' <summary>
        ''' No extra text for this category.
        ''' </summary>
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
        ''' Empty hook. The ByRef request comes back unchanged.
        ''' </summary>
        Public Sub BeforeSave(ByRef request As ConversionRequest, ByVal form As ConversionSession) Implements Conversions.IConversion.BeforeSave

        End Sub
        ''' <summary>
        ''' Empty hook. Nothing is restored from the opened request.
        ''' </summary>
        Public Sub AfterOpen(ByVal request As ConversionRequest, ByVal form As ConversionSession) Implements Conversions.IConversion.AfterOpen

        End Sub
        ''' <summary>
        ''' Every entry is a fixed literal factor, so no network access is needed.
        ''' </summary>
        Public ReadOnly Property NeedsInternet() As Boolean Implements Conversions.IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property
        ''' <summary>
        ''' Returns Nothing rather than an empty array, which declares no extra arguments for
        ''' Convert.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements Conversions.IConversion.DefineOtherArgs
            Return Nothing
        End Function
        ''' <summary>
        ''' Empty counterpart of Initialize. No session state was set up, so none is released.
        ''' </summary>
        Public Sub DeInitialize(ByRef form As ConversionSession) Implements Conversions.IConversion.DeInitialize

        End Sub
        ''' <summary>
        ''' Each entry pairs a resource name with a factor and a Unit. CType on a resource value
        ''' needs a conversion from that resource's type to Unit.
        ''' </summary>
        Public Sub New()
            Dim list As New List(Of Conversions.ConversionItem)
            ' rsDegreeCelsius and rsKelvin both have factor 1, so a value passes between them
            ' unchanged.
            list.Add(New ConversionItem(My.Resources.rsDegreeCelsius, 1, CType(My.Resources.rsC, Unit)))
            list.Add(New ConversionItem(My.Resources.rsKelvin, 1, CType(My.Resources.rsK, Unit)))
            ' rsDegreeFahrenheit and rsDegreeRahmin share 1.8 and convert 1:1. Against
            ' rsDegreeReaumer (0.8), the ratio is 1.8 / 0.8 = 2.25.
            list.Add(New ConversionItem(My.Resources.rsDegreeFahrenheit, 1.8, CType(My.Resources.rsF, Unit)))
            list.Add(New ConversionItem(My.Resources.rsDegreeRahmin, 1.8, CType(My.Resources.rsDegRahmin, Unit)))
            list.Add(New ConversionItem(My.Resources.rsDegreeReaumer, 0.8, CType(My.Resources.rsDegReaumer, Unit)))
            ' 0.525 against the factor-1 entries gives a ratio of 1 / 0.525 ≈ 1.905. Against
            ' rsDegreeReaumer it is 0.525 / 0.8 = 0.65625.
            list.Add(New ConversionItem(My.Resources.rsDegreeRomer, 0.525, CType(My.Resources.rsRm, Unit)))
            ' Against the 1.8 entries the ratio is 1.8 / 0.33 ≈ 5.4545.
            list.Add(New ConversionItem(My.Resources.rsDegreeNewton, 0.33, CType(My.Resources.rsNn, Unit)))
            ' Factor 1 matches rsDegreeCelsius and rsKelvin. Any two of these three entries
            ' convert 1:1.
            list.Add(New ConversionItem(My.Resources.rsDegreeLeiden, 1, CType(My.Resources.rsLd_lower, Unit)))
            ' The list is complete only after this call. Entries added later would need another
            ' SetConversions.
            SetConversions(list)
        End Sub
    End Class
End Namespace
