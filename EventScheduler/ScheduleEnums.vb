''' <summary>
''' Enums for the kind of schedule and its current run phase.
''' </summary>
Public Enum ScheduleType
    RunOnce
    Interval
    Daily
    Weekly
    Monthly
End Enum

Public Enum ScheduleState
    Running
    RunningAction
    RunningPostAction
    Idle
End Enum
