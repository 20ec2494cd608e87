''' <summary>
''' Contains information about an event which has occured in your application. 
''' </summary>
''' <remarks>An event can be an information/warning/error/custom event. </remarks>
Public Class [Event]
#Region "Properties"
    ''' <summary>
    ''' This is the name of the event.
    ''' </summary>
    Public Property Name As String
    ''' <summary>
    ''' This is the decription for the event.
    ''' </summary>
    Public Property Description As String
    ''' <summary>
    ''' This is the time at which the event occured.
    ''' </summary>
    Public Property Time As Date
    ''' <summary>
    ''' This is the type of event.
    ''' </summary>
    ''' <remarks>See <see cref="LorroNex.EventType">EventType</see> for a list of possible values.</remarks>
    Public Property Type As EventType
    ''' <summary>
    ''' This is the error code attached to the event.
    ''' </summary>
    ''' <remarks>This property will only be populated if the <see cref="LorroNex.EventType">Type</see> is set to Error</remarks>
    Public Property ErrorCode As Integer
    ''' <summary>
    ''' This is the stack trace attached to the event.
    ''' </summary>
    ''' <remarks>This property will only be populated if the <see cref="LorroNex.EventType">Type</see> is set to Error</remarks>
    Public Property StackTrace As String
#End Region

#Region "Constructors"
    ''' <summary>
    ''' An error code of -1 and an empty stack trace mean none was given. The EventLog methods keep
    ''' these defaults for every type except Error.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal description As String, ByVal time As Date, ByVal type As EventType, Optional ByVal errorCode As Integer = -1, Optional ByVal stackTrace As String = "")
        Me.Name = name
        Me.Description = description
        Me.Time = time
        Me.Type = type
        Me.ErrorCode = errorCode
        Me.StackTrace = stackTrace
    End Sub

    ''' <summary>
    ''' Leaves every property at its default value. Only code inside this assembly can call it.
    ''' </summary>
    Friend Sub New()

    End Sub

#End Region

End Class

''' <summary>
''' Enables the logging of useful events in your application.
''' </summary>
Public Class EventLog
    ''' <summary>
    ''' Stays 0 for an instance built with the Friend constructor.
    ''' </summary>
    Private m_id As Integer = 0

#Region "Properties"
    ''' <summary>
    ''' This gets a unique identifier for the EventLog.
    ''' </summary>
    ''' <remarks>You can use this when using the fields singleton to get a eventlog added to the fields collection.</remarks>
    Public ReadOnly Property ID As Integer
        Get
            Return m_id
        End Get
    End Property
    ''' <summary>
    ''' This is the name of the eventlog.
    ''' </summary>
    Public Property Name As String
    ''' <summary>
    ''' This is list of <see cref="LorroNex.Event">Events</see> which have been logged for the current eventlog.
    ''' </summary>
    Public Property Events As List(Of [Event])
#End Region

#Region "Constructors"

    ''' <summary>
    ''' The ID comes from rng.Next(1, 10000). The Log methods use it to find this instance in
    ''' DataStore, so it must not change after registration.
    ''' </summary>
    Public Sub New(ByVal name As String)
        Do
            m_id = rng.Next(1, 10000)
        Loop While DataStore IsNot Nothing AndAlso DataStore.EventLogs.Exists(Function(s As EventLog) s.ID = m_id)
        Me.Name = name
        ' Registration happens only here. The Log methods require DataStore to be set and to hold
        ' an entry with this ID.
        If DataStore IsNot Nothing Then
            ' EventLog does not override Equals, so Contains compares by reference. Removing
            ' before adding keeps a single entry for this instance.
            If DataStore.EventLogs.Contains(Me) Then
                DataStore.EventLogs.Remove(Me)
            End If
            DataStore.EventLogs.Add(Me)
        End If
    End Sub

    ''' <summary>
    ''' Leaves ID at 0 and registers nothing in DataStore.
    ''' </summary>
    Friend Sub New()

    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' This makes a log entry of type <see cref="LorroNex.EventType">Information</see>.
    ''' </summary>
    ''' <param name="name">Name for the  event being logged.</param>
    ''' <param name="description">Description for the event being logged. </param>
    Public Sub LogInformation(ByVal name As String, ByVal description As String)
        ' Events stays Nothing until the first entry is logged, so a log with no entries has no
        ' list at all.
        If Events Is Nothing Then
            Events = New List(Of [Event])
            Events.Add(New [Event](name, description, DateTime.Now, EventType.Info))
        Else
            Events.Add(New [Event](name, description, DateTime.Now, EventType.Info))
        End If
        ' Writes the list onto the first stored log with this ID, which is normally this same
        ' instance. Find returns Nothing when no entry matches, so DataStore must hold this log.
        DataStore.EventLogs.Find(Function(s As EventLog)
                                     Return s.ID = Me.ID
                                 End Function).Events = Events
    End Sub

    ''' <summary>
    ''' This makes a log entry of type <see cref="LorroNex.EventType">Warning</see>.
    ''' </summary>
    ''' <param name="name">Name for the  event being logged.</param>
    ''' <param name="description">Description for the event being logged. </param>
    Public Sub LogWarning(ByVal name As String, ByVal description As String)
        If Events Is Nothing Then
            Events = New List(Of [Event])
            Events.Add(New [Event](name, description, DateTime.Now, EventType.Warning))
        Else
            Events.Add(New [Event](name, description, DateTime.Now, EventType.Warning))
        End If
        DataStore.EventLogs.Find(Function(s As EventLog)
                                     Return s.ID = Me.ID
                                 End Function).Events = Events
    End Sub

    ''' <summary>
    ''' This makes a log entry of type <see cref="LorroNex.EventType">Error</see>.
    ''' </summary>
    ''' <param name="name">Name for the  event being logged.</param>
    ''' <param name="description">Description for the event being logged. </param>
    ''' <param name="stackTrace">Stack trace for the event being logged. This optional parameter is set to "" by default.</param>
    ''' <param name="errorCode">Error code for the event being logged. This optional parameter is set to -1 by default.</param>
    Public Sub LogError(ByVal name As String, ByVal description As String, Optional ByVal stackTrace As String = "", Optional ByVal errorCode As Integer = -1)
        If Events Is Nothing Then
            Events = New List(Of [Event])
            Events.Add(New [Event](name, description, DateTime.Now, EventType.Error, errorCode, stackTrace))
        Else
            Events.Add(New [Event](name, description, DateTime.Now, EventType.Error, errorCode, stackTrace))
        End If
        DataStore.EventLogs.Find(Function(s As EventLog)
                                     Return s.ID = Me.ID
                                 End Function).Events = Events
    End Sub

    ''' <summary>
    ''' This makes a log entry of type <see cref="LorroNex.EventType">Custom</see>.
    ''' </summary>
    ''' <param name="name">Name for the  event being logged.</param>
    ''' <param name="description">Description for the event being logged. </param>
    Public Sub LogCustom(ByVal name As String, ByVal description As String)
        If Events Is Nothing Then
            Events = New List(Of [Event])
            Events.Add(New [Event](name, description, DateTime.Now, EventType.Custom))
        Else
            Events.Add(New [Event](name, description, DateTime.Now, EventType.Custom))
        End If
        DataStore.EventLogs.Find(Function(s As EventLog)
                                     Return s.ID = Me.ID
                                 End Function).Events = Events
    End Sub

    ''' <summary>
    ''' This makes a log entry for an <see cref="LorroNex.Event">Event</see> object. This method is useful in case you want to generate custom types other than the ones provided by LorroNex.
    ''' </summary>
    ''' <param name="ev">The event that needes to be logged.</param>
    Public Sub LogEvent(ByVal ev As [Event])
        ' The event is stored as given. Its Time and Type are not filled in or checked.
        If Events Is Nothing Then
            Events = New List(Of [Event])
            Events.Add(ev)
        Else
            Events.Add(ev)
        End If
        DataStore.EventLogs.Find(Function(s As EventLog)
                                     Return s.ID = Me.ID
                                 End Function).Events = Events
    End Sub

#End Region
End Class
