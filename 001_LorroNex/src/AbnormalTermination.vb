''' <summary>
''' LorroNex has an inbuilt abnormal termination recorder which continuously stores information about the application in local folders. These files later on get deleted when the application closes normally. When the application has abnormal termination the files stay in the local folder and during the next instance of the application, the data is obtained from the folder as an AbnormalTermination object. This information can be used to track the reasons and timespan of abnormal terminations.
''' </summary>
Public Class AbnormalTermination
#Region "Properties"
    ''' <summary>
    ''' This is the reason for the abnormal termination of the application. 
    ''' </summary>
    Public Property Reason As String

    ''' <summary>
    ''' These are the exceptions which lead to abnormal termination of the application. 
    ''' </summary>
    Public Property ExceptionInfo As String
    ''' <summary>
    ''' This is the timestamp of when the application received the ExceptionInfo. It roughly corresponds with the time of when the application received abnormal termination. 
    ''' </summary>
    Public Property TimeStamp As DateTime
#End Region

#Region "Constructors"
    ''' <summary>
    ''' The exception info and reason default to empty strings, not Nothing.
    ''' </summary>
    Public Sub New(ByVal timeStamp As DateTime, Optional ByVal exceptionInfo As String = "", Optional ByVal reason As String = "")
        Me.TimeStamp = timeStamp
        Me.ExceptionInfo = exceptionInfo
        Me.Reason = reason
    End Sub

    ''' <summary>
    ''' Leaves TimeStamp at DateTime.MinValue and both strings at Nothing.
    ''' </summary>
    Public Sub New()

    End Sub

#End Region

End Class
