''' <summary>
''' Holds all the logic for converting weight and Mass units
''' </summary>
''' <remarks></remarks>
Namespace Conversions

#Region "Weight / Mass"

    ''' <summary>
    ''' Sealed numeric conversion whose units all come from the extra unit list set in the
    ''' constructor. Convert hands every call to the numeric base class.
    ''' </summary>
    <Serializable()> _
    Public NotInheritable Class WeightMass
        Inherits NumericalConversion
        Implements IConversion

#Region "Methods"

        ''' <summary>
        ''' Shadows hides the base Convert by name, so a call through a WeightMass reference or
        ''' through IConversion lands here. It forwards every argument unchanged, including
        ''' errorFlag by reference. A call through a NumericalConversion reference goes straight to
        ''' the base, so both routes give the same result.
        ''' </summary>
        Public Shadows Function Convert(ByVal cr As IConversionHost, ByVal rate As Object, ByVal base As Object, ByVal iterationCount As Object, ByVal otherargs() As Object, ByRef errorFlag As Boolean) As ConversionResult Implements IConversion.Convert
            Return MyBase.Convert(cr, rate, base, iterationCount, otherargs, errorFlag)
        End Function

#End Region

#Region "Constructor"

        ''' <summary>
        ''' Each ConversionItem takes a unit text, a fixed Double factor and a third argument that
        ''' is Nothing where absent. Factors run from 9.1093897E-31 to 5.972E+24, about 55 orders of
        ''' magnitude, which fits in a Double since its range passes 1E+308.
        ''' </summary>
        Public Sub New()
            MyBase.New()

            ' The second argument is the unit's Double factor and the third is another name or
            ' Nothing. Some rows share a factor: both stone rows use 6.35029318, both carat rows
            ' use 0.0002, and atom_of_8_Type and earth_Type both use 5.972E+24. Third arguments
            ' also repeat across rows; ImperialTon_UK2_Type2 appears on four rows.
            With Me
                ' Extra units. To declare any unit in this conversion type 
                ' outside of a unit declared elsewhere, add it here
                ' This must be called from derived class!
                .SetExtraUnitList_Must_Be_Called_From_Derived( _
                    New List(Of ConversionItem) From { _
                        New ConversionItem(atomic_mass_unit_Type, 1.6605390666E-27, gram_Type), _
                        New ConversionItem(Dalton_Type, 1.66053E-27, Nothing), _
                        New ConversionItem(g_force_Type, 9.80665, m_sq_s_Type), _
                        New ConversionItem(pound_troy_Unit_Type, 0.3732417216, ounce_troy_Unit_Type), _
                        New ConversionItem(hundredweight_Type, 45.359237, Nothing), _
                        New ConversionItem(stone_Unit_Type, 6.35029318, Nothing), _
                        New ConversionItem(stone_1_Type, 6.35029318, stone_UK_Type2), _
                        New ConversionItem(Pound_UK_Type, 0.45359237, Pound_UK_Type2), _
                        New ConversionItem(pound_troy_Type, 0.373241722, Nothing), _
                        New ConversionItem(ounce_troy_Type, 0.028349523, ounce_troy_Type2), _
                        New ConversionItem(ounce_troy_1_Type, 0.031103477, Nothing), _
                        New ConversionItem(AMU_Type, 1.6605390666E-27, AMU_Type2), _
                        New ConversionItem(carat_Type, 0.0002, ImperialTon_UK2_Type2), _
                        New ConversionItem(carat_1_Type, 0.0002, ImperialTon_UK2_Type2), _
                        New ConversionItem(CwUK_Type, 50.80234544, CwUK_Type2), _
                        New ConversionItem(CwUK_1_Type, 45.359237, CwUK_Type2), _
                        New ConversionItem(ImperialTon_UK2_Type, 1000.0, ImperialTon_UK2_Type2), _
                        New ConversionItem(ImperialTon_UK_Type, 1000000.0, ImperialTon_UK_Type2), _
                        New ConversionItem(metYcTon_Type, 100.0, metYtc_Type2), _
                        New ConversionItem(metYc_Type, 45.359237, metYtc_Type2), _
                        New ConversionItem(Metric_grain_Type, 0.00005, metYtc_Type2), _
                        New ConversionItem(gamma_Type, 0.000000001, gamma_Type2), _
                        New ConversionItem(lb_m_Type, 0.45359237, gamma_Type2), _
                        New ConversionItem(lb_m_1_Type, 0.45359237, lb_m_Type1_2), _
                        New ConversionItem(ounce_Type, 0.028349523125, lb_m_Type1_2), _
                        New ConversionItem(ounce_1_Type, 0.028349523125, ImperialTon_UK2_Type2), _
                        New ConversionItem(grain_Type, 0.00006479891, grain_Type2), _
                        New ConversionItem(slug_Type, 14.593902937, slug_Type2), _
                        New ConversionItem(Kip_Type, 453.59237, Kip_Type2), _
                        New ConversionItem(ton_Type_Short_Type, 907.18474, ton_Type_Short_Type2), _
                        New ConversionItem(DBMS_TEXT, 0.000000001, Nothing), _
                        New ConversionItem(ton_Type_long_Type, 1016.0469088, Nothing), _
                        New ConversionItem(obolus_Type, 0.57, Nothing), _
                        New ConversionItem(Scruple_Type, 0.0012959782, Nothing), _
                        New ConversionItem(dram_Type, 0.0017718451953125, Nothing), _
                        New ConversionItem(dram_apoth_Type, 0.0038879346, Nothing), _
                        New ConversionItem(dram_Type2, 20.4, Nothing), _
                        New ConversionItem(dram_1_Type, 0.34, Nothing), _
                        New ConversionItem(dram_Type4, 0.0136, Nothing), _
                        New ConversionItem(mite_Type, 0.0000032399455, Nothing), _
                        New ConversionItem(tael_Type, 0.0034, Nothing), _
                        New ConversionItem(atomic_weight_Type, 0.00385, Nothing), _
                        New ConversionItem(atom_of_Type, 0.000240625, Nothing), _
                        New ConversionItem(atom_of_Proton_Type, 1.67262192E-27, Nothing), _
                        New ConversionItem(atom_of_Neutron_Type, 1.6749275E-27, Nothing), _
                        New ConversionItem(atom_of_1_Type, 0.000000022, Nothing), _
                        New ConversionItem(atom_of_2_Type, 1.660538921E-27, atom_of_2_Type2), _
                        New ConversionItem(atom_of_3_Type, 9.1093897E-31, Nothing), _
                        New ConversionItem(atom_of_4_Type, 1.883531475E-28, Nothing), _
                        New ConversionItem(atom_of_5_Type, 1.67262178E-27, Nothing), _
                        New ConversionItem(atom_of_6_Type, 1.674927351E-27, Nothing), _
                        New ConversionItem(atom_of_7_Type, 3.34358348E-27, Nothing), _
                        New ConversionItem(atom_of_8_Type, 5.972E+24, Nothing), _
                        New ConversionItem(earth_Type, 5.972E+24, Earth_Text)
                                                     }
                                                )
            End With

            ' This has to follow the call above because it reads ExtraUnitList. It passes that
            ' list and a one-element array naming only atomic_mass_unit_Type.
            Dim units As List(Of ConversionItem) = Me.ExtraUnitList
            ConversionRegistry.ConfigureUnits(units, New String() {atomic_mass_unit_Type})
        End Sub

#End Region

        ''' <summary>
        ''' Overloads hides the base Name for this class, so IConversion callers get
        ''' Weight_Mass_Text1.
        ''' </summary>
        Public Overloads ReadOnly Property Name() As String Implements IConversion.Name
            Get
                Return Weight_Mass_Text1
            End Get
        End Property


        Public Overloads Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
            Dim info As New ConversionPair
            Dim desc As String = Description_Weight_Mass
            info.SetSourceName(Name)
            info.SetTargetName(desc)
            info.SetOptions(GetConvertFromList.ToList)

            ' List.Find returns the first item whose trimmed unit name equals
            ' Default_WeightMass_Unit, or Nothing when none does, and that Nothing is what SetItem
            ' receives. Only the item name is trimmed, so the constant must have no surrounding
            ' spaces to match.
            info.SetItem(Me.ExtraUnitList.Find(Function(x) x.GetUnit.GetName.Trim = Default_WeightMass_Unit))

            Return info
        End Function

        Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
            Return ConversionItem.BuildDisplayNames(Me.ExtraUnitList)
        End Function

        ''' <summary>
        ''' Source and target options come from the one unit list, so any unit can be picked on
        ''' either side.
        ''' </summary>
        Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
            Return GetConvertFromList()
        End Function

        ''' <summary>
        ''' There is nothing to prepare from the host, because every unit is fixed at construction.
        ''' </summary>
        Public Sub Initialize(ByRef Cr As IConversionHost) Implements IConversion.Initialize

        End Sub

        ''' <summary>
        ''' This conversion has no extra info text.
        ''' </summary>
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

        Public Sub BeforeSave(ByRef cr As ConversionRequest, ByVal outputController As IConversionHost) Implements IConversion.BeforeSave


        End Sub

        Public Sub AfterOpen(ByVal cr As ConversionRequest, ByVal outputController As IConversionHost) Implements IConversion.AfterOpen


        End Sub

        ''' <summary>
        ''' No network access is needed, since every factor is a constant written in the
        ''' constructor.
        ''' </summary>
        Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' No extra arguments are defined, so the base Convert receives otherargs exactly as the
        ''' host passes them.
        ''' </summary>
        Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
            Return Nothing
        End Function

        ''' <summary>
        ''' There is nothing to release, because the constructor acquires no host resources.
        ''' </summary>
        Public Sub DeInitialize(ByRef cr As IConversionHost) Implements IConversion.DeInitialize

        End Sub

    End Class

#End Region

End Namespace
