''' <summary>
''' All classes in LorroNex need to be created within a single session. Any class which is created outside of a session will not get collected in the LorroNex repository.
''' </summary>
Public Class FeatureTracker
#Region "Properties"
    ''' <summary>
    ''' This is name of the feature 
    ''' </summary>
    Public Property Name As String
    ''' <summary>
    ''' Gets or sets the start time for the feature. When creating a new feature is always better to use the constructor to give it a name, when using the method StartTracking, the start time will automatically be set. StartTime will usually not need to be updated manually.
    ''' </summary>
    Public Property StartTime As Date
    ''' <summary>
    ''' Gets or sets the end time when the fearure was stopped being used. If the feature is still being used the value will be Nothing. EndTime will usually not need to be updated manually. StopTracking method should be used to set the end time.
    ''' </summary>
    Public Property EndTime As Date
    ''' <summary>
    ''' Gets or sets the ID of the feature tracker.
    ''' </summary>
    Public Property ID As Integer
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Initializes a new instance of the <see cref="LorroNex.FeatureTracker">FeatureTracker</see> class.
    ''' </summary>
    Public Sub New(ByVal name As String)
        Me.Name = name
    End Sub

    Friend Sub New()

    End Sub

#End Region

#Region "Methods"
    ''' <summary>
    ''' Instruct the framework to start tracking a certain feature. By default the start date will be current date and time. 
    ''' </summary>
    Public Sub StartTracking()
        ' Each start draws a new ID, so restarting the same tracker changes its ID.
        ID = rng.Next(1, 10000)
        StartTime = DateTime.Now
        ' Nothing for a Date is DateTime.MinValue, which marks the feature as still in use.
        EndTime = Nothing
    End Sub

    ''' <summary>
    ''' Instruct the framework to stop tracking the feature, the end date will be set to current datetime automatically.
    ''' </summary>
    Public Sub StopTracking()
        ' Only a stopped tracker enters DataStore. Stopping twice first removes the earlier entry
        ' by reference, so the tracker is listed once, at the end, with the latest EndTime.
        EndTime = DateTime.Now
        If DataStore IsNot Nothing Then
            If DataStore.FeatureTrackers.Contains(Me) Then
                DataStore.FeatureTrackers.Remove(Me)
            End If
            DataStore.FeatureTrackers.Add(Me)
        End If
    End Sub

#End Region
End Class
