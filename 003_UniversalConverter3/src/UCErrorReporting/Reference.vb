Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace UCErrorReporting
    
    ''' <summary>
    ''' ASMX client of the error reporting service. The address is read from the application's
    ''' config (appSettings key UCErrorReporting.ErrorReporting).
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ErrorReportingSoap", [Namespace]:="http://www.api.toolsite.example/")>  _
    Partial Public Class ErrorReporting
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This callback is handed to InvokeAsync and routes completion to
        ''' OnSendErrorReportOperationCompleted.
        ''' </summary>
        Private SendErrorReportOperationCompleted As System.Threading.SendOrPostCallback
        
        Public Sub New()
            MyBase.New
            ' AppSettings returns Nothing for an absent key, which leaves Url unset until a caller
            ' assigns it.
            Me.Url = System.Configuration.ConfigurationManager.AppSettings("UCErrorReporting.ErrorReporting")
        End Sub
        
        ''' <summary>
        ''' Raised through OnSendErrorReportOperationCompleted once an asynchronous call finishes,
        ''' fails or is cancelled.
        ''' </summary>
        Public Event SendErrorReportCompleted As SendErrorReportCompletedEventHandler
        
        ''' <summary>
        ''' SendErrorReportAsync reaches the service through this method: InvokeAsync finds it by
        ''' name and reads its SOAP attributes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.api.toolsite.example/SendErrorReport", RequestNamespace:="http://www.api.toolsite.example/", ResponseNamespace:="http://www.api.toolsite.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SendErrorReport(ByVal applicationName As String, ByVal errorText As String, ByVal appArea As String, ByVal name As String, ByVal email As String) As Boolean
            ' Invoke blocks until the response arrives, and a SOAP fault is thrown here as an
            ' exception. The array order must follow this method's parameters, because the values
            ' are mapped to them by position.
            Dim results() As Object = Me.Invoke("SendErrorReport", New Object() {applicationName, errorText, appArea, name, email})
            ' Element 0 holds the deserialized return value; any further elements would hold out
            ' parameters, and this operation has none.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SendErrorReportAsync(ByVal applicationName As String, ByVal errorText As String, ByVal appArea As String, ByVal name As String, ByVal email As String)
            ' Passing Nothing as userState means a handler cannot tell apart the completions of
            ' overlapping calls.
            Me.SendErrorReportAsync(applicationName, errorText, appArea, name, email, Nothing)
        End Sub
        
        Public Overloads Sub SendErrorReportAsync(ByVal applicationName As String, ByVal errorText As String, ByVal appArea As String, ByVal name As String, ByVal email As String, ByVal userState As Object)
            If (Me.SendErrorReportOperationCompleted Is Nothing) Then
                ' Creating the delegate lazily keeps a single instance that every later call on
                ' this client shares.
                Me.SendErrorReportOperationCompleted = AddressOf Me.OnSendErrorReportOperationCompleted
            End If
            ' Returns at once; completion is posted through the synchronization context captured
            ' at this call, so on a UI thread the event handler runs on that thread.
            Me.InvokeAsync("SendErrorReport", New Object() {applicationName, errorText, appArea, name, email}, Me.SendErrorReportOperationCompleted, userState)
        End Sub
        
        Private Sub OnSendErrorReportOperationCompleted(ByVal arg As Object)
            ' InvokeAsync passes its completion data as an InvokeCompletedEventArgs, so this cast
            ' holds for each callback it makes.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' A failure is forwarded in Error instead of being thrown here, so no exception
            ' escapes the callback and handlers see it only through the event args.
            RaiseEvent SendErrorReportCompleted(Me, New SendErrorReportCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End Sub
    End Class
    
    
    ''' <summary>
    ''' XmlSerializer writes these names as the wire values, so renaming a member breaks the
    ''' exchange with the server.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18033"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.api.toolsite.example/"),  _
     System.SerializableAttribute()>  _
    Public Enum BugTypes
        
        ''' <summary>
        ''' The underlying values run from 0 for ApplicationCrash to 6 for OtherProblem, but only
        ''' the names travel over the wire.
        ''' </summary>
        ApplicationCrash
        
        ''' <summary>
        ''' The underscore is part of the serialized name.
        ''' </summary>
        Wrong_DataOrResults
        
        Typo
        
        LayoutError
        
        ApplicationFreeze
        
        IncorrectBehaviour
        
        OtherProblem
    End Enum
    
    ''' <summary>
    ''' The event args carry either the result or the Error raised by the asynchronous call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SendErrorReportCompletedEventHandler(ByVal sender As Object, ByVal e As SendErrorReportCompletedEventArgs)
    
    ''' <summary>
    ''' Has the same shape as SendErrorReportCompletedEventHandler and is paired with
    ''' SendBugReportCompletedEventArgs below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SendBugReportCompletedEventHandler(ByVal sender As Object, ByVal e As SendBugReportCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SendErrorReportCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw output of the call, with the Boolean at element 0; it is read only through
        ''' Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Declared Friend, so only code in this assembly, such as
        ''' OnSendErrorReportOperationCompleted, can create these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading Result after a failed call rethrows the call's Error.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Besides a stored Error, a cancelled call also makes this throw, as an
                ' InvalidOperationException, before results is touched.
                Me.RaiseExceptionIfNecessary
                ' Reached only for a completed call, where element 0 is the Boolean the service
                ' returned.
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class SendBugReportCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Mirrors the field in SendErrorReportCompletedEventArgs: the raw result array, with the
        ''' Boolean at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Has the same contract as the error-report args: exception and cancelled go to the base
        ''' class, which Result consults.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading Result after a failed call rethrows the call's Error.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                ' Throws for a failed or cancelled call before the array is indexed.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
