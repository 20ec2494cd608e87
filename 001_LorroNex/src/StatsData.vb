''' <summary>
''' This class is used to store and transfer the current LorroNex output. It has different properties which can be used to access to data.
''' </summary>
Public Class StatsData
#Region "Properties"
    ''' <summary>
    ''' This is the APIKey for the project to which the output will be uploaded to.
    ''' </summary>
    ''' <remarks>You can read more about APIKeys in the created project, from the dashboard under "My Account". Never assign this property manually in code as it is automatically populated by LorroNex on demand.</remarks>
    Public Property APIKey As String
    ''' <summary>
    ''' This is the unique identifier for the client computer on which the application is being run.
    ''' </summary>
    ''' <remarks>If this property is left unassigned, then LorroNex will automatically generate a random unique number. If you use this property, your app becomes more sensitive to data privacy issues, as it makes it easy to get similar output from the same device. Try using <see cref="LorroNex.EnvironmentInfo">EnvironmentInfo.ComputerID</see> as a unique identifier for your project. This ensures that all output collected by LorroNex, will be from the same computer.</remarks>
    Public Property ComputerID As String
    ''' <summary>
    ''' Aggregated list of <see cref="LorroNex.ClickEvent">ClickEvent</see> s
    ''' </summary>
    Public Property ClickEvents As List(Of ClickEvent)
    ''' <summary>
    ''' Aggregated list of <see cref="LorroNex.FormInfo">FormInfo</see> s
    ''' </summary>
    Public Property Forms As List(Of FormInfo)
    ''' <summary>
    ''' Aggregated list of <see cref="LorroNex.ControlInfo">ControlInfo</see> s
    ''' </summary>
    Public Property Controls As List(Of ControlInfo)
    ''' <summary>
    ''' Aggregated list of <see cref="LorroNex.AbnormalTermination">AbnormalTermination</see> s.
    ''' </summary>
    ''' <remarks>Usually the framework handles this so the user doesn't have to call the methods manually.</remarks>
    Public Property AbnormalTerminations As List(Of AbnormalTermination)
    ''' <summary>
    ''' This is the version for the assembly in which the framework was initialized in. 
    ''' </summary>
    Public Property Version As String
    ''' <summary>
    ''' <see cref="LorroNex.EnvironmentInfo">EnvironmentInfo</see> contains information about the client computer on which the application is being run. It contains information such as the list of screens attached to the device, os version, machine id, etc.
    ''' </summary>
    Public Property EnvironmentInfo As EnvironmentInfo
    ''' <summary>
    ''' This is the time at which the application was started. 
    ''' </summary>
    Public Property SessionStartTime As Date
    ''' <summary>
    ''' This is the time at which the application was ended. Mostly SessionEndTime will be set if <see cref="LorroNex.AbnormalTermination">AbnormalTermination</see> is raised.
    ''' </summary>
    Public Property SessionEndTime As Date
    ''' <summary>
    ''' This is the aggregated list of <see cref="LorroNex.DataTracker">DataTracker</see>  object
    ''' </summary>
    Public Property DataTrackers As List(Of DataTracker)
    ''' <summary>
    ''' This is the aggregated list of <see cref="LorroNex.EventLog">EventLog s</see> which have been recorded.
    ''' </summary>
    Public Property EventLogs As List(Of EventLog)
    ''' <summary>
    ''' This is the aggregated list of <see cref="LorroNex.FeatureTracker">FeatureTrackers</see> which have been used in the application.
    ''' </summary>
    ''' <remarks>Implement FeatureTracking if you want to track the usage of specific modules in your applications.</remarks>
    Public Property FeatureTrackers As List(Of FeatureTracker)

#End Region

#Region "Constructors"
    Public Sub New()
        ' Lists start empty so collectors can call Add without null checks. AbnormalTerminations
        ' is the one list not created here: it stays Nothing until assigned, so it must be created
        ' before anything is added to it.
        Me.ClickEvents = New List(Of ClickEvent)
        Me.Forms = New List(Of FormInfo)
        Me.Controls = New List(Of ControlInfo)
        ' EnvironmentInfo stays Nothing until it is filled in, so readers must check for Nothing
        ' first.
        Me.EnvironmentInfo = Nothing
        Me.DataTrackers = New List(Of DataTracker)
        ' EventLogs, DataTrackers and FeatureTrackers are looked up and appended to by the
        ' tracking classes, so replacing one of these lists drops every object already registered
        ' in it.
        Me.EventLogs = New List(Of EventLog)
        ' APIKey, ComputerID and Version stay Nothing, and both session times stay
        ' DateTime.MinValue, until assigned.
        Me.FeatureTrackers = New List(Of FeatureTracker)
    End Sub

#End Region
End Class
