Namespace CurrencyConverter
    
    ''' <summary>
    ''' Namespace must match the service's XML namespace, and ConfigurationName is the contract name
    ''' that an endpoint in the client config has to name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://api.toolsite.example/", ConfigurationName:="CurrencyConverter.CurrencyConversionSoap")>  _
    Public Interface CurrencyConversionSoap
        
        ''' <summary>
        ''' Each request carries this Action value as its SOAP action, and ReplyAction "*" accepts a
        ''' reply with any action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://api.toolsite.example/Convert", ReplyAction:="*")>  _
        Function Convert(ByVal request As Universal_Converter_3.CurrencyConverter.ConvertRequest) As Universal_Converter_3.CurrencyConverter.ConvertResponse
        
    End Interface
    
End Namespace
