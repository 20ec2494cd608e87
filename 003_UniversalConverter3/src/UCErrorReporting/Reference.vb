Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace UCErrorReporting
    
    ''' <summary>
    ''' XmlSerializer writes these names as the wire values, so renaming a member breaks the
    ''' exchange with the server.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18033"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.api.toolsite.example/"),  _
     System.SerializableAttribute()>  _
    Public Enum BugTypes
        
        ApplicationCrash
        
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929")>  _
    Public Delegate Sub SendBugReportCompletedEventHandler(ByVal sender As Object, ByVal e As SendBugReportCompletedEventArgs)
    
End Namespace
