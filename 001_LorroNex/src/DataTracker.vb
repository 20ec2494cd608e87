''' <summary>
''' All classes in LorroNex need to be created within a single session. Any class which is created outside of a session will not get collected in the LorroNex repository.
''' </summary>
Public Class DataTracker
    Private m_id As Integer = 0

#Region "Properties"
    ''' <summary>
    ''' Gets the ID of the DataTacker instance
    ''' </summary>
    Public ReadOnly Property ID As Integer
        Get
            Return m_id
        End Get
    End Property
    ''' <summary>
    ''' Gets or sets the name of the data tracker. When creating a new DataTracker always use the constructor to set the name. 
    ''' </summary>
    Public Property Name As String
    ''' <summary>
    ''' Gets or sets the list of <see cref="LorroNex.Statistic">Statistic</see> object of the tracker. The order of items is not guaranteed with the list and the best way to add <see cref="LorroNex.Statistic">Statistic</see> objects to the collection is by using the <see cref="M:LorroNex.DataTracker.AddStatistic">AddStatistic</see> method.
    ''' </summary>
    Public Property Items As List(Of Statistic)
    ''' <summary>
    ''' Gets or sets the <see cref="LorroNex.TrackerType">TrackerType</see> for the tracker. You should always set the tracker type using the constructor. This property should ideally not be modified unless there is a change in the general data type collected by the tracker.
    ''' </summary>
    Public Property Type As TrackerType

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Initializes a new instance of the <see cref="LorroNex.DataTracker">DataTracker</see> class.
    ''' </summary>
    ''' <param name="name">This is the name for the data tracker. 
    ''' </param>
    ''' <param name="type">This is the <see cref="LorroNex.TrackerType">type</see> for the tracker. By default the TrackerType will be set to Once.
    ''' </param>
    Public Sub New(ByVal name As String, Optional type As TrackerType = TrackerType.Once)
        ' The ID comes from rng.Next(1, 10000). AddStatistic uses it to find this tracker in
        ' DataStore, so it must not change after registration.
        Do
            m_id = rng.Next(1, 10000)
        Loop While DataStore IsNot Nothing AndAlso DataStore.DataTrackers.Exists(Function(t As DataTracker) t.ID = m_id)
        Me.Name = name
        Me.Items = Me.Items
        ' Type is Once unless the caller passes another value.
        Me.Type = type
        ' Registration happens only here. AddStatistic requires DataStore to be set and to hold a
        ' tracker with this ID.
        If DataStore IsNot Nothing Then
            If DataStore.DataTrackers.Contains(Me) Then
                DataStore.DataTrackers.Remove(Me)
            End If
            DataStore.DataTrackers.Add(Me)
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
    ''' Add a <see cref="LorroNex.Statistic">Statistic</see> object to the DataTracker object. 
    ''' </summary>
    ''' <param name="stat">This is the new statistic object which needs to be added to the collection in the datatracker</param>
    Public Sub AddStatistic(ByVal stat As Statistic)
        ' Items stays Nothing until the first statistic is added.
        If Items Is Nothing Then
            Items = New List(Of Statistic)
            Items.Add(stat)
        Else
            Items.Add(stat)
        End If
        ' Writes the list onto the first stored tracker with this ID, which is normally this same
        ' instance. Find returns Nothing when no tracker matches.
        DataStore.DataTrackers.Find(Function(s As DataTracker)
                                        Return s.ID = Me.ID
                                    End Function).Items = Items
    End Sub

#End Region

End Class
