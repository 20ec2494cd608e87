' Five magnetic quantities are defined here, each as a sealed, serializable class that fills its
' unit table in its constructor and then answers the host through the IConversion members. The
' constructor hands a list of ConversionItem entries (name, factor, optional symbol) to the
' inherited SetUnits. It then reads the stored list back with GetUnits and, in some classes,
' passes it to ConversionRegistry to mark common units or link named units. Convert forwards
' unchanged to NumericalConversion.Convert, and the option and info members build their output
' from the same stored table, so each member depends on the table the constructor set. The
' remaining hooks are empty or return constants.
Namespace Conversions
#Region "Magnetic Flux"
    ''' <summary>
    ''' Magnetic flux, with weber marked as the common unit and chosen as the default item. Weber
    ''' and volt-second share factor 1.0, and every other entry is scaled against that same base.
    ''' </summary>
    <Serializable>
  Public NotInheritable Class MagneticFlux
        Inherits NumericalConversion
        Implements IConversion

        ''' <summary>
        ''' Order matters here. SetUnits stores the table before GetUnits reads it back, so both
        ''' registry calls below work on the nine entries added here and not on an empty or earlier
        ''' list.
        ''' </summary>
        Public Sub New()
            Dim ums As New List(Of ConversionItem)

            ums.Add(New ConversionItem("weber", 1.0#, "Wb"))
            ums.Add(New ConversionItem("volt-second", 1.0#, "Vs"))
            ' An entry with no third argument uses the two-argument ConversionItem constructor and
            ' carries no symbol. Its factor of 0.01 equals the megalines and megamaxwell factors
            ' below.
            ums.Add(New ConversionItem("megagauss-square centimetre", 0.01))
            ums.Add(New ConversionItem("megagauss-square millimetre", 0.0001))
            ' Maxwell and magnetic line share the factor 1.0E-08, so they are equal by these
            ' factors. One megamaxwell at 0.01 is 1.0E-08 × 1,000,000.
            ums.Add(New ConversionItem("maxwell", 1.0E-08, "Mx"))
            ums.Add(New ConversionItem("magnetic line", 1.0E-08, "lines"))
            ums.Add(New ConversionItem("megalines", 0.01, "Mlines"))
            ' The symbol argument is a single string holding both alternatives. It is passed
            ' as-is, without being split.
            ums.Add(New ConversionItem("megamaxwell", 0.01, "MMx or PMx"))
            ' This is the smallest factor in the table, several orders of magnitude below
            ' maxwell's 1.0E-08.
            ums.Add(New ConversionItem("planck magnetic flux", 2.06783376E-15, "ΦP"))

            ' MyBase.SetUnits reaches the same inherited method that Me.SetUnits does in the other
            ' classes, because this sealed class does not declare its own SetUnits.
            MyBase.SetUnits(ums)

            Dim uncommonUnits As List(Of ConversionItem) = Me.GetUnits()

            ' Names are passed as plain text. The first array pairs "megagauss-square millimetre"
            ' from this table with "pound per second", which is an entry in MassFlowRate's table.
            ' The second array repeats the first name.
            ConversionRegistry.LinkUnits(uncommonUnits, New String() {"megagauss-square millimetre", "pound per second"}, New String() {"megagauss-square millimetre"})

            Dim commonUnits As List(Of ConversionItem) = Me.GetUnits()

            ' Weber is the only name passed. It is the same unit that GetConversionInfo selects as
            ' the default item, so keep the two literals in step.
            ConversionRegistry.SetCommonUnits(commonUnits, New String() {"weber"})
        End Sub

        ''' <summary>
        ''' All arguments go straight to the base implementation, which works on the table set in
        ''' the constructor. conversion_ok is ByRef, so the base call can report the outcome back to
        ''' the caller.
        ''' </summary>
        Public Function Convert(ds As IConversionHost, mobj1 As Object, mobj2 As Object, mobj3 As Object, paramarray_units() As Object, ByRef conversion_ok As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(ds, mobj1, mobj2, mobj3, paramarray_units, conversion_ok)
        End Function


        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "magnetic flux"
            End Get
        End Property

        ''' <summary>
        ''' Builds a new ConversionPair on every call: the quantity name as the source, the
        ''' description text as the target, the display-name list as the options, and the weber
        ''' entry as the item.
        ''' </summary>
        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim ci As New ConversionPair
            Dim Avui As String = "The magnetic flux is the time integral of the electromotive force applied to the coil under study.  It is a measure of the quantity of magnetism, taking into account the strength and the extent (area) of a magnetic field."
            ci.SetSourceName(Name)
            ci.SetTargetName(Avui)
            ci.SetOptions(GetConvertFromList().ToList())
            ' List.Find returns the first unit whose trimmed text equals "weber" exactly, with
            ' case mattering, or the type's default value when nothing matches. Renaming that
            ' entry in the constructor without changing this literal therefore leaves no matching
            ' item.
            ci.SetItem(Me.GetUnits.Find(Function(cq) cq.GetUnit.GetText.Trim = "weber"))
            Return ci
        End Function


        ''' <summary>
        ''' Rebuilt from the current unit table on every call. Both GetConversionInfo and
        ''' GetConvertToList go through this method.
        ''' </summary>
        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetUnits())
        End Function

        ''' <summary>
        ''' Returns the same names as the source side, so any unit can be chosen as either the
        ''' source or the target.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function

        ''' <summary>
        ''' Nothing needs setting up per host, because the unit table is already complete after the
        ''' constructor.
        ''' </summary>
        Public Sub Initialize(ByRef mobj As IConversionHost) Implements IConversion.Initialize

        End Sub
        Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property

        ''' <summary>
        ''' Saving is reported as supported. With both Override flags False and the BeforeSave and
        ''' AfterOpen hooks empty, this class adds no work of its own to saving or opening.
        ''' </summary>
        Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
            Get
                Return False
            End Get
        End Property

        Public Sub BeforeSave(ByRef mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.BeforeSave

        End Sub

        Public Sub AfterOpen(mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.AfterOpen

        End Sub

        ''' <summary>
        ''' Conversions here rely only on the fixed factors in the constructor, so no network access
        ''' is needed.
        ''' </summary>
        Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing instead of an empty array. Callers must check for Nothing before reading
        ''' any extra argument names.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef mobj As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class
#End Region
#Region "Magnetic Flux Density"
    ''' <summary>
    ''' Magnetic flux density, with tesla marked as the common unit and chosen as the default item.
    ''' Tesla and weber per square metre share factor 1.0, and gauss is 0.0001 of them.
    ''' </summary>
    <Serializable>
  Public NotInheritable Class MagneticFluxDensity
        Inherits NumericalConversion
        Implements IConversion

        ''' <summary>
        ''' Only SetCommonUnits is called here. No units are linked, unlike in MagneticFlux.
        ''' </summary>
        Public Sub New()
            Dim umc As New List(Of ConversionItem)
            umc.Add(New ConversionItem("tesla", 1.0#, "T"))
            umc.Add(New ConversionItem("weber per square metre", 1.0#, "Wb/m²"))
            ' The # suffix types the literal as Double. Unsuffixed literals such as 0.0001 are
            ' Double too, so both forms give the same factor.
            umc.Add(New ConversionItem("gauss", 0.0001#, "Gs or G"))
            ' Circular mil and circular mil-square inch carry the same factor. Square inch and
            ' square mile share 1.550003100006E-05, which is 1550.003100006 × 1.0E-08.
            umc.Add(New ConversionItem("circular mil", 1550.003100006#, "CM"))
            umc.Add(New ConversionItem("circular mil-square inch", 1550.003100006, "CM²"))
            ' Square centimetre, square foot and square yard all share gauss's factor of 0.0001.
            umc.Add(New ConversionItem("square centimetre", 0.0001, "cm²"))
            umc.Add(New ConversionItem("square inch", 1.550003100006E-05, "in²"))
            umc.Add(New ConversionItem("square foot", 0.0001, "ft²"))
            umc.Add(New ConversionItem("square yard", 0.0001, "yd²"))
            umc.Add(New ConversionItem("square mile", 1.550003100006E-05, "mi²"))
            umc.Add(New ConversionItem("planck magnetic flux density", 1.0E-09))
            ' The table must be stored before the GetUnits call below, because that call reads it
            ' back for the registry.
            Me.SetUnits(umc)

            Dim cmc = Me.GetUnits

            ' Tesla matches the item that GetConversionInfo selects.
            ConversionRegistry.SetCommonUnits(cmc, New String() {"tesla"})
        End Sub


        ''' <summary>
        ''' Passes every argument through unchanged, including the ByRef success flag.
        ''' </summary>
        Public Function Convert(ds As IConversionHost, mobj1 As Object, mobj2 As Object, mobj3 As Object, paramarray_units() As Object, ByRef conversion_ok As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(ds, mobj1, mobj2, mobj3, paramarray_units, conversion_ok)
        End Function


        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "magnetic flux density"
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim ci As New ConversionPair
            Dim Avui As String = "The magnetic flux per unit area.  In SI units, if a magnetic flux   (ϕB) of 1 weber    (Wb) crosses an area of 1 square metre    (m²), then the intensity of the magnetic field is 1 tesla    (T)."
            ci.SetSourceName(Name)
            ci.SetTargetName(Avui)
            ci.SetOptions(GetConvertFromList().ToList())
            ' Uses the same exact, trimmed, case-sensitive lookup as MagneticFlux, here for
            ' "tesla".
            ci.SetItem(Me.GetUnits().Find(Function(cq) cq.GetUnit.GetText.Trim = "tesla"))
            Return ci
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetUnits())
        End Function

        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' Source and target choices are identical.
            Return GetConvertFromList()
        End Function

        Public Sub Initialize(ByRef mobj As IConversionHost) Implements IConversion.Initialize

        End Sub
        Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property

        Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
            Get
                Return False
            End Get
        End Property

        Public Sub BeforeSave(ByRef mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.BeforeSave

        End Sub

        Public Sub AfterOpen(mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.AfterOpen

        End Sub

        ''' <summary>
        ''' Only the fixed factors are used, so no network access is reported.
        ''' </summary>
        Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Callers receive Nothing here, not an empty array.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef mobj As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class
#End Region
#Region "Magnetic Moment"
    ''' <summary>
    ''' Magnetic moment with three units. Ampere square metre and joule per tesla share factor 1.0,
    ''' so one dyne centimetre per gauss at 0.001 is 0.001 of either.
    ''' </summary>
    <Serializable>
  Public NotInheritable Class MagneticMoment
        Inherits NumericalConversion
        Implements IConversion

        ''' <summary>
        ''' Only a common unit is registered. As in the other classes, the table is read back
        ''' through GetUnits after SetUnits, so the registry gets the stored list.
        ''' </summary>
        Public Sub New()
            Dim umps As New List(Of ConversionItem)
            umps.Add(New ConversionItem("ampere square metre", 1.0#, "A m²"))
            umps.Add(New ConversionItem("joule per tesla", 1.0#, "J/T"))
            umps.Add(New ConversionItem("dyne centimetre per gauss", 0.001, "dyn cm/Gs"))
            Me.SetUnits(umps)

            Dim cmps = Me.GetUnits

            ConversionRegistry.SetCommonUnits(cmps, New String() {"ampere square metre"})
        End Sub


        Public Function Convert(ds As IConversionHost, mobj1 As Object, mobj2 As Object, mobj3 As Object, paramarray_units() As Object, ByRef conversion_ok As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(ds, mobj1, mobj2, mobj3, paramarray_units, conversion_ok)
        End Function


        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "magnetic moment"
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim ci As New ConversionPair
            Dim Avui As String = "The magnetic moment is a measure of the degree of magnetic field strength produced by a magnetic material."
            ci.SetSourceName(Name)
            ci.SetTargetName(Avui)
            ci.SetOptions(GetConvertFromList().ToList())
            ' The literal must match the first constructor entry's text exactly, including the
            ' space inside it, or no default item is found.
            ci.SetItem(Me.GetUnits().Find(Function(cq) cq.GetUnit.GetText.Trim = "ampere square metre"))
            Return ci
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            ' Display names come from the same table that the constructor set.
            Return ConversionItem.BuildDisplayNames(GetUnits())
        End Function

        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function

        Public Sub Initialize(ByRef mobj As IConversionHost) Implements IConversion.Initialize

        End Sub
        Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property

        Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
            Get
                Return False
            End Get
        End Property

        Public Sub BeforeSave(ByRef mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.BeforeSave

        End Sub

        Public Sub AfterOpen(mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.AfterOpen

        End Sub

        Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing, so there are no extra argument names.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef mobj As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class
#End Region
#Region "Magnetic Permeability"
    ''' <summary>
    ''' Magnetic permeability with three units that all have factor 1.0, so they differ only in name
    ''' and symbol.
    ''' </summary>
    <Serializable>
  Public NotInheritable Class MagneticPermeability
        Inherits NumericalConversion
        Implements IConversion

        ''' <summary>
        ''' No ConversionRegistry call is made, so for this quantity no unit is marked common and
        ''' none is linked.
        ''' </summary>
        Public Sub New()
            Dim umps As New List(Of ConversionItem)
            umps.Add(New ConversionItem("henry per metre", 1.0#, "H/m"))
            umps.Add(New ConversionItem("weber per ampere metre", 1.0#, "Wb A m"))
            umps.Add(New ConversionItem("tesla metre per ampere", 1.0#, "T m/A"))
            Me.SetUnits(umps)
        End Sub

        Public Function Convert(ds As IConversionHost, mobj1 As Object, mobj2 As Object, mobj3 As Object, paramarray_units() As Object, ByRef conversion_ok As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(ds, mobj1, mobj2, mobj3, paramarray_units, conversion_ok)
        End Function


        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "magnetic permeability"
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim ci As New ConversionPair
            Dim Avui As String = "The degree of magnetism that can be generated in any material.  When a material's permeability is high (Called Paramagnetism), it is relatively straightforward to induce a magnetic field in it.  Conversely, material that have low permeability, such as water, are considered Diamagnetic and cannot become induced as easily.  Most metals have permeability in between these two extremes."
            ci.SetSourceName(Name)
            ci.SetTargetName(Avui)
            ci.SetOptions(GetConvertFromList().ToList())
            ' Henry per metre is the first table entry, and this is an exact, trimmed match on its
            ' text.
            ci.SetItem(Me.GetUnits().Find(Function(cq) cq.GetUnit.GetText.Trim = "henry per metre"))
            Return ci
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetUnits())
        End Function

        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' Returns the same list as GetConvertFromList.
            Return GetConvertFromList()
        End Function

        Public Sub Initialize(ByRef mobj As IConversionHost) Implements IConversion.Initialize

        End Sub
        Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property

        Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
            Get
                Return False
            End Get
        End Property

        Public Sub BeforeSave(ByRef mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.BeforeSave

        End Sub

        Public Sub AfterOpen(mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.AfterOpen

        End Sub

        Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing; callers must handle the null.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef mobj As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class
#End Region
#Region "Magnetomotive Force"
    ''' <summary>
    ''' Magnetomotive force, scaled against ampere-turn at factor 1.0. The constructor links units
    ''' but marks none as common.
    ''' </summary>
    <Serializable>
  Public NotInheritable Class MagnetomotiveForce
        Inherits NumericalConversion
        Implements IConversion

        Public Sub New()


            Dim magns = New List(Of ConversionItem)

            magns.Add(New ConversionItem("ampere-turn", 1.0#, "At"))
            ' Gilbert and oersted centimetre carry the identical Double factor, so they are equal
            ' by these factors.
            magns.Add(New ConversionItem("gilbert", 0.7957747154594767#, "Gb"))
            magns.Add(New ConversionItem("oersted centimetre", 0.7957747154594767#, "Oe cm"))
            magns.Add(New ConversionItem("henry-ampere per weber", 0.7957747154594768, "H A/Wb"))

            ' The table is stored through the inherited SetUnits before GetUnits reads it back
            ' below.
            MyBase.SetUnits(magns)

            Dim mfs = Me.GetUnits()

            ' Neither "pound per second" nor "gram per second" is in this table; both are entries
            ' in MassFlowRate. The second array names gilbert from this table.
            ConversionRegistry.LinkUnits(mfs, New String() {"pound per second", "gram per second"}, New String() {"gilbert"})

        End Sub


        Public Function Convert(ds As IConversionHost, mobj1 As Object, mobj2 As Object, mobj3 As Object, paramarray_units() As Object, ByRef conversion_ok As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(ds, mobj1, mobj2, mobj3, paramarray_units, conversion_ok)
        End Function


        Public ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return "magnetomotive force"
            End Get
        End Property

        Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim ci As New ConversionPair
            Dim Avui As String = "The magnetomotive force is the ability of a material to produce magnetised fields."
            ci.SetSourceName(Name)
            ci.SetTargetName(Avui)
            ci.SetOptions(GetConvertFromList().ToList())
            ' Ampere-turn is the factor-1.0 entry, and it is found by an exact, trimmed text
            ' match.
            ci.SetItem(Me.GetUnits().Find(Function(cq) cq.GetUnit.GetText.Trim = "ampere-turn"))
            Return ci
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(GetUnits())
        End Function

        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            ' Source and target lists match.
            Return GetConvertFromList()
        End Function

        Public Sub Initialize(ByRef mobj As IConversionHost) Implements IConversion.Initialize

        End Sub
        Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
            Get
                Return String.Empty
            End Get
        End Property

        Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
            Get
                Return False
            End Get
        End Property

        Public Sub BeforeSave(ByRef mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.BeforeSave

        End Sub

        Public Sub AfterOpen(mobj As ConversionRequest, mds As IConversionHost) Implements IConversion.AfterOpen

        End Sub

        Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing, not an empty array.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        Public Sub DeInitialize(ByRef mobj As IConversionHost) Implements IConversion.DeInitialize

        End Sub
    End Class
#End Region
End Namespace
