''' <summary>
''' The two modes the scheduler can work in: configuring or scheduling.
''' </summary>
Public Enum SchedulerWorkingMode
    Configuration
    Scheduling
End Enum
