' Declares the SOAP contract and client for one operation, PerformRequest, which sends a request
' body of five fields and returns a Boolean. RequestsSoapClient builds on ClientBase: its
' constructors choose the endpoint, and its flat PerformRequest overload packs the arguments into
' the message classes. That overload then calls the interface overload, which passes the message
' to the channel. The message contracts are unwrapped, so the body's element name becomes the
' outer element of the SOAP body.
Namespace UCRequests
    
    ''' <summary>
    ''' Endpoints in configuration bind to this interface through the ConfigurationName value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://www.api.toolsite.example/", ConfigurationName:="UCRequests.RequestsSoap")>  _
    Public Interface RequestsSoap
        
        ''' <summary>
        ''' Message-contract signature: one request object goes in and one response object comes
        ''' out; a ReplyAction of "*" accepts any reply action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.api.toolsite.example/PerformRequest", ReplyAction:="*")>  _
        Function PerformRequest(ByVal request As Universal_Converter_3.UCRequests.PerformRequestRequest) As Universal_Converter_3.UCRequests.PerformRequestResponse
        
    End Interface
    
    ''' <summary>
    ''' Sent as member names, so RequestType.Feature travels as the text Feature, not as 1.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="RequestType", [Namespace]:="http://www.api.toolsite.example/")>  _
    Public Enum RequestType
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Conversion = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Feature = 1
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class PerformRequestRequest
        
        ''' <summary>
        ''' Written directly as the SOAP body content under the element name PerformRequest, because
        ''' the message is unwrapped.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="PerformRequest", [Namespace]:="http://www.api.toolsite.example/", Order:=0)>  _
        Public Body As Universal_Converter_3.UCRequests.PerformRequestRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Universal_Converter_3.UCRequests.PerformRequestRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.api.toolsite.example/"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class PerformRequestRequestBody
        
        ''' <summary>
        ''' A string field left as Nothing is left out of the XML because EmitDefaultValue is false.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public securityCode As String
        
        ''' <summary>
        ''' Always written, even for Conversion (0), because this member keeps the default
        ''' EmitDefaultValue.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public requestType As Universal_Converter_3.UCRequests.RequestType
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public name As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public details As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public email As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assignments follow the Order values 0 to 4, which set the element sequence in the
        ''' serialized body.
        ''' </summary>
        Public Sub New(ByVal securityCode As String, ByVal requestType As Universal_Converter_3.UCRequests.RequestType, ByVal name As String, ByVal details As String, ByVal email As String)
            MyBase.New
            Me.securityCode = securityCode
            Me.requestType = requestType
            Me.name = name
            Me.details = details
            Me.email = email
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class PerformRequestResponse
        
        ''' <summary>
        ''' The reply's PerformRequestResponse element is read into this field.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="PerformRequestResponse", [Namespace]:="http://www.api.toolsite.example/", Order:=0)>  _
        Public Body As Universal_Converter_3.UCRequests.PerformRequestResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Universal_Converter_3.UCRequests.PerformRequestResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.api.toolsite.example/")>  _
    Partial Public Class PerformRequestResponseBody
        
        ''' <summary>
        ''' If the reply leaves out this element, the field keeps its default value, False.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public PerformRequestResult As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal PerformRequestResult As Boolean)
            MyBase.New
            Me.PerformRequestResult = PerformRequestResult
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class RequestsSoapClient
        Inherits System.ServiceModel.ClientBase(Of Universal_Converter_3.UCRequests.RequestsSoap)
        Implements Universal_Converter_3.UCRequests.RequestsSoap
        
        ''' <summary>
        ''' Uses the endpoint configured for the RequestsSoap contract in the application
        ''' configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks a named endpoint from configuration when several exist for the contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the binding of the named endpoint but replaces its address with the given one.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely in code, so no configuration entry is needed.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Implements the interface operation; EditorBrowsable Advanced hides it from code
        ''' completion, which leaves the flat overload below as the visible call.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Function PerformRequest(ByVal request As Universal_Converter_3.UCRequests.PerformRequestRequest) As Universal_Converter_3.UCRequests.PerformRequestResponse Implements Universal_Converter_3.UCRequests.RequestsSoap.PerformRequest
            ' Channel is the proxy that ClientBase creates for the contract; each call here is a
            ' network round trip that can throw communication or fault exceptions.
            Return MyBase.Channel.PerformRequest(request)
        End Function
        
        ''' <summary>
        ''' Example: PerformRequest(code, RequestType.Feature, name, details, Nothing) sends
        ''' requestType as Feature, leaves out the email element, and returns the service's Boolean.
        ''' </summary>
        Public Function PerformRequest(ByVal securityCode As String, ByVal requestType As Universal_Converter_3.UCRequests.RequestType, ByVal name As String, ByVal details As String, ByVal email As String) As Boolean
            Dim inValue As Universal_Converter_3.UCRequests.PerformRequestRequest = New Universal_Converter_3.UCRequests.PerformRequestRequest
            ' A new body object is needed because the parameterless PerformRequestRequest
            ' constructor leaves Body as Nothing.
            inValue.Body = New Universal_Converter_3.UCRequests.PerformRequestRequestBody
            inValue.Body.securityCode = securityCode
            inValue.Body.requestType = requestType
            inValue.Body.name = name
            inValue.Body.details = details
            inValue.Body.email = email
            ' The cast selects the message-contract overload through the interface, so this call
            ' does not resolve back to the flat overload itself.
            Dim retVal As Universal_Converter_3.UCRequests.PerformRequestResponse = CType(Me,Universal_Converter_3.UCRequests.RequestsSoap).PerformRequest(inValue)
            ' Returns only the Boolean result; the rest of the response object is discarded.
            Return retVal.Body.PerformRequestResult
        End Function
    End Class
    
End Namespace
