''' <summary>
''' Event kinds, and the callback signature that reports them with a schedule name.
''' </summary>
Public Enum SchedulerEventType
    EventCreated
    EventDeleted
    EventInvoked
End Enum

Public Delegate Sub SchedulerEventDelegate(ByVal type As SchedulerEventType, ByVal scheduleName As String)
