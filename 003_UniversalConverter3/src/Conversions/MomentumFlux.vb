Namespace Conversions
''' <summary>
''' Unit table for momentum flux. NumericalConversion performs the arithmetic, and this class
''' supplies only the entries, the name and the description.
''' </summary>
<Serializable()> _
Public NotInheritable Class MomentumFlux
    Inherits NumericalConversion
    Implements IConversion


#Region "Constructor"

    ''' <summary>
    ''' Each factor is the value of one unit in pascals, so Pa has factor 1 and every other entry is
    ''' measured against it.
    ''' </summary>
    Public Sub New()
        Dim con As New List(Of ConversionItem)
        con.Add(New ConversionItem("Pa", 1, Unit.Pascal))
        ' 1 dyne/cm^2 = 0.00001 N / 0.0001 m^2 = 0.1 Pa.
        con.Add(New ConversionItem("dyne/cm^2", 0.1, Unit.DynePerCentimeterSqr))
        ' 1 g/(cm*s^2) = 0.001 kg / (0.01 m × s^2) = 0.1 Pa, which is the same factor as
        ' dyne/cm^2.
        con.Add(New ConversionItem("g/cm*s^2", 0.1, Unit.GramPerCentimeterSecSqr))
        ' One pound-force per square foot is about 4.448222 N over 0.09290304 m^2, which gives
        ' about 47.880 Pa.
        con.Add(New ConversionItem("psf", 47.880259, Unit.PoundForcePerSqrFoot))
        ' One square foot is 144 square inches, so this factor is 144 times the psf factor: 144 ×
        ' 47.880259 ≈ 6894.757.
        con.Add(New ConversionItem("psi", 6894.757293, Unit.PoundForcePerSqrInch))

        MyBase.SetUnitList(con)
        Dim unitlist As List(Of ConversionItem) = MyBase.GetUnitList
        ' This runs after SetUnitList so that GetUnitList returns the entries just set. Pa is
        ' named here by its label text.
        ConversionRegistry.Prefix(unitlist, New String() {"Pa"})
    End Sub

#End Region

    ''' <summary>
    ''' The call passes every argument through to NumericalConversion unchanged, including hasErrors
    ''' by reference, so whatever the base sets there reaches the caller.
    ''' </summary>
    Public Overloads Function Convert(ByVal host As IConversionHost, ByVal dataIn As Object, ByVal fromU As Object, ByVal toU As Object, ByVal otherinfo() As Object, ByRef hasErrors As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(host, dataIn, fromU, toU, otherinfo, hasErrors)
    End Function

    Public ReadOnly Property Name As String Implements Conversions.IConversion.Name
        Get
            Return "Momentum Flux"
        End Get
    End Property

    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim res As New ConversionPair
        Dim info As String = "Momentum flux is the flux (flow per unit area per unit time) of momentum through a surface."
        res.SetSourceName(Name)
        res.SetTargetName(info)
        ' The options come from GetConvertFromList, so they match the source list the host
        ' receives.
        res.SetOptions(GetConvertFromList.ToList)
        ' Find returns Nothing when no trimmed label equals this text, and SetItem then receives
        ' Nothing.
        Dim def As ConversionItem = MyBase.GetUnitList.Find(Function(i As ConversionItem) i.GetUnit.ToUnitString.Trim = "pa")
        res.SetItem(def)
        Return res
    End Function

    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        ' The unit list is read at call time, so the names reflect the entries as they stand after
        ' the constructor's Prefix call.
        Return ConversionItem.BuildDisplayNames(MyBase.GetUnitList)
    End Function

    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        ' Both directions share one list, so any unit offered as a source can also be chosen as a
        ' target.
        Return Me.GetConvertFromList
    End Function

    ''' <summary>
    ''' Initialize, DeInitialize, BeforeSave and AfterOpen are all empty, so every piece of state
    ''' this class needs is set up in the constructor.
    ''' </summary>
    Public Sub Initialize(ByRef host As IConversionHost) Implements IConversion.Initialize

    End Sub

    Public ReadOnly Property GetExtraInfo As String Implements IConversion.GetExtraInfo
        Get
            Return String.Empty
        End Get
    End Property

    Public ReadOnly Property SupportsSave As Boolean Implements IConversion.SupportsSave
        Get
            ' Save is reported as supported, but both overrides return False and BeforeSave and
            ' AfterOpen are empty. This class therefore adds no save or open handling of its own.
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

    Public Sub BeforeSave(ByRef request As ConversionRequest, ByVal host As IConversionHost) Implements IConversion.BeforeSave

    End Sub

    Public Sub AfterOpen(ByVal request As ConversionRequest, ByVal host As IConversionHost) Implements IConversion.AfterOpen

    End Sub

    Public ReadOnly Property NeedsInternet As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property

    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        ' No extra arguments are defined, so this class gives no meaning to the otherinfo array
        ' that Convert forwards.
        Return Nothing
    End Function

    Public Sub DeInitialize(ByRef host As IConversionHost) Implements IConversion.DeInitialize

    End Sub
End Class
End Namespace
