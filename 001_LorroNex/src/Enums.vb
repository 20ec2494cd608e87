''' <summary>
''' The kind of an <see cref="LorroNex.Event">Event</see>.
''' </summary>
Public Enum EventType
    Info
    Warning
    [Error]
    Custom
End Enum

''' <summary>
''' How the statistics of a <see cref="LorroNex.DataTracker">DataTracker</see> are collected.
''' </summary>
Public Enum TrackerType
    Once
End Enum
