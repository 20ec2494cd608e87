' Client-side WCF proxy for a SOAP currency conversion service. ConvertRequest and ConvertResponse
' are unwrapped message contracts; each has a single Body member that becomes the SOAP body
' element, named Convert and ConvertResponse. The Body classes are data contracts that fix element
' order and namespace. CurrencyConversionSoapClient gets its channel from ClientBase. Its
' four-argument Convert fills a ConvertRequest, sends it through the interface method and returns
' the Double from the response body.
Namespace CurrencyConverter

    ''' <summary>
    ''' With IsWrapped False, no wrapper element is added, so the Body element itself is the SOAP
    ''' body content.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.ServiceModel.MessageContractAttribute([IsWrapped]:=False)> _
    Public Class ConvertRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="Convert", Namespace:="http://api.units.example/", [Order]:=0)> _
        Public Body As CurrencyConverter.ConvertRequestBody

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal Body As CurrencyConverter.ConvertRequestBody)
            MyBase.New()
            Me.Body = Body
        End Sub

    End Class

    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://api.units.example/")> _
    Public Class ConvertRequestBody

        ''' <summary>
        ''' EmitDefaultValue False drops the element when the string is Nothing instead of sending
        ''' it as nil.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute([Order]:=0, EmitDefaultValue:=False)> _
        Public securityCode As String

        <System.Runtime.Serialization.DataMemberAttribute([Order]:=1, EmitDefaultValue:=False)> _
        Public from As String

        <System.Runtime.Serialization.DataMemberAttribute([Order]:=2, EmitDefaultValue:=False)> _
        Public [to] As String

        ''' <summary>
        ''' amount keeps the default EmitDefaultValue, so it is always sent, even when it is 0.0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute([Order]:=3)> _
        Public amount As Double

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal securityCode As String, ByVal from As String, ByVal [to] As String, ByVal amount As Double)
            MyBase.New()
            Me.securityCode = securityCode
            Me.from = from
            Me.to = [to]
            Me.amount = amount
        End Sub

    End Class

    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.ServiceModel.MessageContractAttribute([IsWrapped]:=False)> _
    Public Class ConvertResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Name:="ConvertResponse", Namespace:="http://api.units.example/", [Order]:=0)> _
        Public Body As CurrencyConverter.ConvertResponseBody

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal Body As CurrencyConverter.ConvertResponseBody)
            MyBase.New()
            Me.Body = Body
        End Sub

    End Class

    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced), _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://api.units.example/")> _
    Public Class ConvertResponseBody

        ''' <summary>
        ''' This is a non-required data member, so a response without the element leaves the value
        ''' at 0.0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute([Order]:=0)> _
        Public ConvertResult As Double

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal ConvertResult As Double)
            MyBase.New()
            Me.ConvertResult = ConvertResult
        End Sub

    End Class

    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members, and the class adds no state
    ''' beyond what ClientBase holds.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")> _
    Public Class CurrencyConversionSoapClient
        Inherits System.ServiceModel.ClientBase(Of CurrencyConverter.CurrencyConversionSoap)
        Implements CurrencyConverter.CurrencyConversionSoap

        ''' <summary>
        ''' The parameterless constructor reads the default endpoint from configuration. The others
        ''' name an endpoint configuration, override its address, or pass a binding and address
        ''' directly.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Function Convert(ByVal request As CurrencyConverter.ConvertRequest) As CurrencyConverter.ConvertResponse Implements CurrencyConverter.CurrencyConversionSoap.Convert
            ' Faults and communication errors from the channel are not caught here, so they reach
            ' the caller.
            Return MyBase.Channel.Convert(request)
        End Function

        ''' <summary>
        ''' Copies the four values into a new request body and calls Convert through the interface,
        ''' which routes to the channel-based overload above. It then unwraps ConvertResult from the
        ''' response body.
        ''' </summary>
        Public Function Convert(ByVal securityCode As String, ByVal from As String, ByVal [to] As String, ByVal amount As Double) As Double
            Dim inValue As CurrencyConverter.ConvertRequest = New CurrencyConverter.ConvertRequest()
            inValue.Body = New CurrencyConverter.ConvertRequestBody()
            inValue.Body.securityCode = securityCode
            inValue.Body.from = from
            inValue.Body.[to] = [to]
            inValue.Body.amount = amount
            Dim retVal As CurrencyConverter.ConvertResponse = CType(Me, CurrencyConverter.CurrencyConversionSoap).Convert(inValue)
            Return retVal.Body.ConvertResult
        End Function

    End Class

End Namespace
