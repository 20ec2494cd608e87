Namespace Conversions
    Partial Public NotInheritable Class ConversionItem

        ''' <summary>
        ''' The unit text of a ConversionItem (a name or a symbol). A String converts to a Unit, and
        ''' every name the callers read it under gives the same text; the forms shown after a
        ''' number (Scientific, NonScientific) begin with one space.
        ''' </summary>
        <Serializable()>
        Public NotInheritable Class Unit

            ''' <summary>
            ''' The single value behind every getter below; it is set once in the constructor and is
            ''' never Nothing.
            ''' </summary>
            Private ReadOnly mText As String

            Public Sub New(ByVal text As String)
                ' A Nothing text becomes String.Empty, so the getters and the Trim calls in
                ' Scientific and NonScientific never meet a null reference.
                mText = If(text, String.Empty)
            End Sub

            ''' <summary>
            ''' Widening, so a String, such as one of the named unit constants below, can be passed
            ''' or assigned where a Unit is expected with no explicit CType; each conversion builds
            ''' a new Unit.
            ''' </summary>
            Public Shared Widening Operator CType(ByVal text As String) As Unit
                Return New Unit(text)
            End Operator

            ''' <summary>
            ''' This function and the six after it all return mText unchanged, so whichever one a
            ''' caller uses gives the same text.
            ''' </summary>
            Public Function GetText() As String
                Return mText
            End Function

            Public Function GetName() As String
                Return mText
            End Function

            Public Function ToText() As String
                Return mText
            End Function

            Public Function ToUnitString() As String
                Return mText
            End Function

            Public Function GetDefault() As String
                Return mText
            End Function

            Public Function GetSymbol() As String
                Return mText
            End Function

            Public Function cwr() As String
                Return mText
            End Function

            ''' <summary>
            ''' Like the functions above, Name, PluralName, Abbreviation and Symbol all return mText
            ''' as stored, with no plural or short form derived.
            ''' </summary>
            Public ReadOnly Property Name As String
                Get
                    Return mText
                End Get
            End Property

            Public ReadOnly Property PluralName As String
                Get
                    Return mText
                End Get
            End Property

            Public ReadOnly Property Abbreviation As String
                Get
                    Return mText
                End Get
            End Property

            Public ReadOnly Property Symbol As String
                Get
                    Return mText
                End Get
            End Property

            Public ReadOnly Property Scientific As String
                Get
                    ' Blank or whitespace-only text gives an empty string, so no lone space
                    ' follows a number; otherwise leading whitespace is dropped and exactly one
                    ' space added, e.g. "  kg" gives " kg" and "psi" gives " psi", while trailing
                    ' whitespace is kept.
                    Return If(mText.Trim().Length = 0, String.Empty, ChrW(32) & mText.TrimStart())
                End Get
            End Property

            Public ReadOnly Property NonScientific As String
                Get
                    ' Same rule as Scientific, so both notations place the unit after a number the
                    ' same way.
                    Return If(mText.Trim().Length = 0, String.Empty, ChrW(32) & mText.TrimStart())
                End Get
            End Property

            ''' <summary>
            ''' Returns the stored text without the leading space, so concatenating or interpolating
            ''' a Unit shows it exactly as stored.
            ''' </summary>
            Public Overrides Function ToString() As String
                Return mText
            End Function

#Region "Named units"
            ''' <summary>Prefix of a currency unit; the currency code follows it.</summary>
            Public Const CURRENCY As String = ""
            ''' <summary>
            ''' Unit texts for conversion items; each becomes a Unit through the widening operator
            ''' above. Case matters in these texts: Molar is "M" and Millimolar "mM", which are
            ''' different strings.
            ''' </summary>
            Public Const Molar As String = "M"
            Public Const Millimolar As String = "mM"
            Public Const Kilomolar As String = "kM"
            Public Const Hydrogen_atom As String = "hydrogen atom"
            Public Const Pound_per_cubic_foot As String = "lb/ft3"
            Public Const Pound_per_cubic_yard As String = "lb/yd3"
            Public Const Pound_per_US_gallon As String = "lb/gal (US)"
            Public Const Pound_per_UK_gallon As String = "lb/gal (UK)"
            Public Const Ounce_per_cubic_foot As String = "oz/ft3"
            Public Const Green_bean_per_cubic_inch As String = "green bean/in3"
            Public Const Grain_per_US_gallon As String = "gr/gal (US)"
            Public Const Kilogram_per_US_gallon As String = "kg/gal (US)"
            Public Const Kilogram_per_UK_gallon As String = "kg/gal (UK)"
            Public Const Pound_molar As String = "lb-mol"
            Public Const Millimole_per_liter As String = "mmol/L"
            ''' <summary>
            ''' Micro is written here with a plain letter u, not the micro sign.
            ''' </summary>
            Public Const Micromole_per_liter As String = "umol/L"
            Public Const Nanomole_per_liter As String = "nmol/L"
            Public Const Picomole_per_liter As String = "pmol/L"
            Public Const Attomole_per_liter As String = "amol/L"
            Public Const Millimole_per_cubic_meter As String = "mmol/m3"
            Public Const Attomole_per_cubic_meter As String = "amol/m3"
            Public Const emu_of_concentration As String = "emu of concentration"
            Public Const JoulePerKgKelvin As String = "J/(kg*K)"
            ''' <summary>
            ''' These texts contain the degree sign, so unlike most here they are not plain ASCII.
            ''' </summary>
            Public Const BritishThermalUnitPerPoundMoleFahrenheit As String = "Btu/(lbmol*°F)"
            Public Const BritishThermalUnitPerPoundMoleCelcius As String = "Btu/(lbmol*°C)"
            Public Const BritishThermalUnitPerPoundMoleRankine As String = "Btu/(lbmol*°R)"
            ''' <summary>
            ''' Exponents are written with ^ and products with *, as plain text.
            ''' </summary>
            Public Const KiloGramMeterSqr As String = "kg*m^2"
            Public Const GramCentimeterSqr As String = "g*cm^2"
            Public Const GramMilliMeterSqr As String = "g*mm^2"
            Public Const KilogramMeterSqrForce As String = "kgf*m*s^2"
            Public Const GramCentimeterSqrForce As String = "gf*cm*s^2"
            Public Const PoundMeterSqr As String = "lbm*ft^2"
            Public Const OunceFootSqr As String = "oz*ft^2"
            Public Const PoundInchSqr As String = "lbm*in^2"
            Public Const PoundFootSecSqr As String = "lbf*ft*s^2"
            Public Const PoundfInchSecSqr As String = "lbf*in*s^2"
            Public Const OzfInchSecSqr As String = "ozf*in*s^2"
            Public Const OzfFootInchSecSqr As String = "ozf*ft*s^2"
            Public Const KilogramMeterSqrPerSecondSqr As String = "kg*m^2/s^2"
            Public Const PoundMeterSqrPerSecondSqr As String = "lbm*ft^2/s^2"
            Public Const PoundMeterSqrPerHourSqr As String = "lbm*ft^2/hr^2"
            Public Const PoundMilesSqrPerHourSqr As String = "lbm*mi^2/hr^2"
            Public Const Kip_inch As String = "kip/in"
            Public Const Pascal As String = "pa"
            Public Const DynePerCentimeterSqr As String = "dyne/cm^2"
            Public Const GramPerCentimeterSecSqr As String = "g/cm*s^2"
            Public Const PoundForcePerSqrFoot As String = "psf"
            Public Const PoundForcePerSqrInch As String = "psi"
#End Region

        End Class

    End Class
End Namespace
