Partial Public Module Globals

    Private m_ctz As CurrencyConverter.CurrencyConversionSoapClient

    ''' <summary>
    ''' The currency service client that Conversions.Currency converts through. It is made on first
    ''' use, from the endpoint in the application's config.
    ''' </summary>
    Public ReadOnly Property ctz As CurrencyConverter.CurrencyConversionSoapClient
        Get
            If m_ctz Is Nothing Then m_ctz = New CurrencyConverter.CurrencyConversionSoapClient()
            Return m_ctz
        End Get
    End Property

End Module
