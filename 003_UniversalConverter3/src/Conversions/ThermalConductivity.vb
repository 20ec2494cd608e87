' Defines the thermal conductivity category as a numeric conversion whose units are fixed in the
' constructor. The constructor builds the unit list and registers it with the base class. Every
' later call reads that same list through GetConversions: the source and target lists, the default
' item lookup and Convert itself. The conversion arithmetic lives in the NumericalConversion base;
' this class supplies only the units, the names and the description. Source and target offer
' identical lists, so any unit can be paired with any other.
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
Imports DevExpress.Utils

Namespace Conversions
    <System.Serializable()> _
    Public NotInheritable Class ThermalConductivity
        Inherits NumericalConversion
        Implements IConversion
        ''' <summary>
        ''' Passes every argument straight to the base class, including the ByRef showerror flag, so
        ''' error signalling is whatever NumericalConversion does.
        ''' </summary>
        Public Function Convert(ByVal form As ConversionSession, ByVal from As Object, ByVal what As Object, ByVal [to] As Object, ByVal otherargs() As Object, ByRef showerror As Boolean) As Conversions.ConversionResult Implements Conversions.IConversion.Convert
            Return MyBase.Convert(form, from, what, [to], otherargs, showerror)
        End Function
        Public ReadOnly Property Name() As String Implements Conversions.IConversion.Name
            Get
                Return "Thermal Conductivity"
            End Get
        End Property
        Public Function GetConversionInfo() As Conversions.ConversionInfo Implements Conversions.IConversion.GetConversionInfo
            Dim info As New Conversions.ConversionInfo
            Dim description As String = "Thermal conductivity is the property of matter to conduct heat."
            info.SetSourceName(Name)
            ' The description text goes into the target-name slot of the info object rather than a
            ' separate field.
            info.SetTargetName(description)
            info.SetOptions(GetConvertFromList.ToList)
            ' Picks the default item by comparing each unit's trimmed PluralName with this
            ' literal. If the resource text stops matching, List.Find yields Nothing and Nothing
            ' is passed to SetItem.
            info.SetItem(GetConversions.Find(Function(u) u.GetUnit().PluralName.Trim = "Watts per Metre-Kelvin"))
            Return info
        End Function
        Public Function GetConvertFromList() As String() Implements Conversions.IConversion.GetConvertFromList
            ' Display names come from the list built in the constructor, in the order the items
            ' were added.
            Return ConversionItem.BuildDisplayNames(GetConversions)
        End Function
        Public Function GetConvertToList() As String() Implements Conversions.IConversion.GetConvertToList
            ' Reuses the source list, so both sides offer the same units in the same order.
            Return GetConvertFromList()
        End Function
        ''' <summary>
        ''' No per-session setup is done, and DeInitialize likewise leaves the form unchanged.
        ''' </summary>
        Public Sub Initialize(ByRef form As ConversionSession) Implements Conversions.IConversion.Initialize

        End Sub
        Public ReadOnly Property GetExtraInfo() As String Implements Conversions.IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property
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
            ' No extra arguments are defined for this category.
            Return Nothing
        End Function
        Public Sub DeInitialize(ByRef form As ConversionSession) Implements Conversions.IConversion.DeInitialize

        End Sub
        Public Sub New()
            ' Each item pairs a display-name resource with a numeric factor and a Unit converted
            ' from a resource. Several items share one Unit resource, and three of them use a
            ' factor of 1.
            Dim list As New List(Of Conversions.ConversionItem)
            list.Add(New ConversionItem(My.Resources.rsWattsPerMetreKelvin, 1, CType(My.Resources.rsWmk, Unit)))
            list.Add(New ConversionItem(My.Resources.rsCWPerCentimetreKelvin, 418.4, CType(My.Resources.rsCaloriePerSecond, Unit)))
            list.Add(New ConversionItem(My.Resources.rsJPerDayPerCentimetreKelvin, 0.0011574074, CType(My.Resources.rsJoulesPerDay, Unit)))
            list.Add(New ConversionItem(My.Resources.rskgmkpers3, 1, CType(My.Resources.rsJoulesPerDay, Unit)))
            list.Add(New ConversionItem(My.Resources.rsBTUInperftsqh, 0.144227889, CType(My.Resources.rsBTUIn, Unit)))
            list.Add(New ConversionItem(My.Resources.rsBTUHFperinsqh, 1.7307346667, CType(My.Resources.rsBTUIn, Unit)))
            list.Add(New ConversionItem(My.Resources.rsBhUInperftsqh, 519.220399911, CType(My.Resources.rsBthIn, Unit)))
            list.Add(New ConversionItem(My.Resources.rsBTUHFinsphftHgF, 518.873161658, CType(My.Resources.rsBthIn, Unit)))
            list.Add(New ConversionItem(My.Resources.rsWpercmC, 100, CType(My.Resources.rsWms, Unit)))
            list.Add(New ConversionItem(My.Resources.rskgmperS3C, 1, CType(My.Resources.rsWms, Unit)))
            list.Add(New ConversionItem(My.Resources.rssgm, 1.163, CType(My.Resources.rsjs, Unit)))
            list.Add(New ConversionItem(My.Resources.rskgms3, 0.144131434, CType(My.Resources.rsjs, Unit)))
            ' This must run before MakeUnitsNoAbbr, which reads the list back through
            ' GetConversions.
            SetConversions(list)
            ' Called with one-element parallel arrays: the watts-per-metre-kelvin abbreviation
            ' resource and its matching name resource.
            ConversionCatalog.MakeUnitsNoAbbr(GetConversions, {My.Resources.rsWattsPerMetreKelvinAbbr}, {My.Resources.rsWattsPerMetreKelvin})
        End Sub
    End Class
End Namespace
