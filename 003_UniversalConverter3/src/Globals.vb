''' <summary>
''' Program-wide state that the conversion engine reads and writes: the rounding and unit display
''' choices, the precision, the conversion in use and the last response. The module is split by
''' area (Globals.Main.vb, Globals.Screens.vb, Globals.Web.vb); each member stands once.
''' </summary>
Partial Public Module Globals

    Public Enum RoundingType
        DecimalPlaces
        SignificantFigures
    End Enum

    Public Enum UnitDisplayStyle
        Standard
        Scientific
    End Enum

    ''' <summary>
    ''' The precision used when a format call is given -1 (decimal places or significant figures).
    ''' </summary>
    Public Property CurrentPrecision As Integer = 4

    Public Sub SetPrecision(ByVal value As Integer)
        CurrentPrecision = value
    End Sub

    Public Sub SetDefaultPrecision(ByVal value As Integer)
        CurrentPrecision = value
    End Sub

    ''' <summary>
    ''' The conversion in use (also reached through Get/SetCurrentConversion).
    ''' </summary>
    Public Property Conversion As IConversion

    Public Function GetCurrentConversion() As IConversion
        Return Conversion
    End Function

    Public Sub SetCurrentConversion(ByVal value As IConversion)
        Conversion = value
    End Sub

    Private mResponse As ConversionResponse

    ''' <summary>
    ''' The response of the last conversion run.
    ''' </summary>
    Public Function GetResponse() As ConversionResponse
        Return mResponse
    End Function

    Public Sub SetResponse(ByVal value As ConversionResponse)
        mResponse = value
    End Sub

End Module
