' Describes one SOAP operation, SendFeedback: the interface marks the operation, and each message
' class wraps one body object whose data-contract fields become XML child elements. The message
' contracts are unwrapped, so the body member's element name (SendFeedback, SendFeedbackResponse)
' is the outer element the service sees. A caller fills a SendFeedbackRequestBody, puts it in a
' SendFeedbackRequest, and reads the Boolean from SendFeedbackResponse.Body.
Namespace UCFeedback
    
    ''' <summary>
    ''' ConfigurationName is the contract name that an endpoint in the application configuration
    ''' must use to be matched with this interface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://www.api.toolsite.example/", ConfigurationName:="UCFeedback.FeedbackSoap")>  _
    Public Interface FeedbackSoap
        
        ''' <summary>
        ''' The Action value is sent as the SOAP action header, and a ReplyAction of "*" makes the
        ''' client accept a reply with any action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.api.toolsite.example/SendFeedback", ReplyAction:="*")>  _
        Function SendFeedback(ByVal request As Universal_Converter_3.UCFeedback.SendFeedbackRequest) As Universal_Converter_3.UCFeedback.SendFeedbackResponse
        
    End Interface
    
    ''' <summary>
    ''' Serialized by member name, not by number, so renaming a member changes the XML text the
    ''' service receives; the explicit values matter only inside this program.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Rating", [Namespace]:="http://www.api.toolsite.example/")>  _
    Public Enum Rating
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        NoRating = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        One_Star = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Two_Stars = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Three_Stars = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Four_Stars = 4
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Five_Stars = 5
    End Enum
    
End Namespace

Namespace UCFeedback
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class SendFeedbackRequest
        
        ''' <summary>
        ''' Because IsWrapped is false, this field's element, named SendFeedback in the service
        ''' namespace, is written directly as the SOAP body content.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="SendFeedback", [Namespace]:="http://www.api.toolsite.example/", Order:=0)>  _
        Public Body As Universal_Converter_3.UCFeedback.SendFeedbackRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Convenience constructor; the parameterless one leaves Body as Nothing until it is
        ''' assigned.
        ''' </summary>
        Public Sub New(ByVal Body As Universal_Converter_3.UCFeedback.SendFeedbackRequestBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.api.toolsite.example/")>  _
    Partial Public Class SendFeedbackRequestBody
        
        ''' <summary>
        ''' EmitDefaultValue false on the string fields means a field left as Nothing is left out of
        ''' the XML rather than sent as a nil element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
        Public securityCode As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
        Public name As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
        Public email As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=3)>  _
        Public comments As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=4)>  _
        Public bestfeatures As String
        
        <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=5)>  _
        Public improvements As String
        
        ''' <summary>
        ''' This member lacks EmitDefaultValue false, so the rating element is always written:
        ''' NoRating (0) is sent as the text NoRating, not dropped.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public rating As Universal_Converter_3.UCFeedback.Rating
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Parameters are assigned in the same order as the Order values 0 to 6, matching the
        ''' element sequence those attributes set.
        ''' </summary>
        Public Sub New(ByVal securityCode As String, ByVal name As String, ByVal email As String, ByVal comments As String, ByVal bestfeatures As String, ByVal improvements As String, ByVal rating As Universal_Converter_3.UCFeedback.Rating)
            MyBase.New
            Me.securityCode = securityCode
            Me.name = name
            Me.email = email
            Me.comments = comments
            Me.bestfeatures = bestfeatures
            Me.improvements = improvements
            Me.rating = rating
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
    Partial Public Class SendFeedbackResponse
        
        ''' <summary>
        ''' Unwrapped like the request, so the reply's SendFeedbackResponse element is read straight
        ''' into this body field.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Name:="SendFeedbackResponse", [Namespace]:="http://www.api.toolsite.example/", Order:=0)>  _
        Public Body As Universal_Converter_3.UCFeedback.SendFeedbackResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Body As Universal_Converter_3.UCFeedback.SendFeedbackResponseBody)
            MyBase.New
            Me.Body = Body
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://www.api.toolsite.example/")>  _
    Partial Public Class SendFeedbackResponseBody
        
        ''' <summary>
        ''' This is the operation's only result; a Boolean field defaults to False, so an absent
        ''' element reads as False.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=0)>  _
        Public SendFeedbackResult As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal SendFeedbackResult As Boolean)
            MyBase.New
            Me.SendFeedbackResult = SendFeedbackResult
        End Sub
    End Class
    
End Namespace
