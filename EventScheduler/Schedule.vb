Imports System.Xml.Serialization

''' <summary>
''' Base of every schedule: when it runs, which action and post-action it runs and with which
''' parameters. Saved to the schedules XML file; its events and ActionResult are not.
''' </summary>
<Serializable()>
Public MustInherit Class Schedule

    Protected m_name As String
    Protected m_type As ScheduleType
    Protected m_startTime As DateTime
    Protected m_lastTime As DateTime
    ''' <summary>
    ''' Nothing until the first calculation; the start time stands for it until then.
    ''' </summary>
    Protected m_nextTime As DateTime
    ''' <summary>
    ''' The time window of the day; the whole day unless IntervalSchedule sets one.
    ''' </summary>
    Protected m_fromTime As TimeSpan = TimeSpan.Zero
    Protected m_toTime As TimeSpan = New TimeSpan(23, 59, 59)
    Private m_state As ScheduleState = ScheduleState.Idle

    Public Event OnRunAction As IActionable.Invoke
    Public Event OnRunPostAction As IActionable.Invoke

    Sub New(ByVal name As String, ByVal startTime As DateTime, ByVal type As ScheduleType)
        m_name = name
        m_startTime = startTime
        m_type = type
    End Sub

    Public Property Name() As String
        Get
            Return m_name
        End Get
        Set(ByVal Value As String)
            m_name = Value
        End Set
    End Property

    Public ReadOnly Property Type() As ScheduleType
        Get
            Return m_type
        End Get
    End Property

    Public Property StartTime() As DateTime
        Get
            Return m_startTime
        End Get
        Set(ByVal Value As DateTime)
            m_startTime = Value
        End Set
    End Property

    Public Property LastInvokeTime() As DateTime
        Get
            Return m_lastTime
        End Get
        Set(ByVal Value As DateTime)
            m_lastTime = Value
        End Set
    End Property

    Public Property NextInvokeTime() As DateTime
        Get
            Return If(m_nextTime = Nothing, m_startTime, m_nextTime)
        End Get
        Set(ByVal Value As DateTime)
            m_nextTime = Value
        End Set
    End Property

    ''' <summary>
    ''' Seconds between the runs of an interval schedule.
    ''' </summary>
    Public Property Interval As Integer

    ''' <summary>
    ''' The start of the time window as today at that time; only the time of day is kept.
    ''' </summary>
    Public Property BeginValidTime() As DateTime
        Get
            Return Date.Today.Add(m_fromTime)
        End Get
        Set(ByVal Value As DateTime)
            m_fromTime = Value.TimeOfDay
        End Set
    End Property

    Public Property EndValidTime() As DateTime
        Get
            Return Date.Today.Add(m_toTime)
        End Get
        Set(ByVal Value As DateTime)
            m_toTime = Value.TimeOfDay
        End Set
    End Property

    ''' <summary>
    ''' The days it may run on, indexed by DayOfWeek (Sunday = 0).
    ''' </summary>
    Public Property WeekDays As Boolean() = {True, True, True, True, True, True, True}

    ''' <summary>
    ''' Index into Scheduler.Actions.
    ''' </summary>
    Public Property Action As Integer
    ''' <summary>
    ''' Index into Scheduler.PostActions.
    ''' </summary>
    Public Property PostAction As Integer
    Public Property ActionParameters As ActionParameter()
    Public Property PostActionParameters As ActionParameter()

    ''' <summary>
    ''' What the action leaves for the post-action, such as ExecuteSQL's DataTable.
    ''' </summary>
    <XmlIgnore()>
    Public Property ActionResult As Object

    ''' <summary>
    ''' Runs the action, then the post-action, and stamps the last run time.
    ''' </summary>
    Public Sub RunAction()
        Try
            m_state = ScheduleState.RunningAction
            RaiseEvent OnRunAction(Me)
            m_state = ScheduleState.RunningPostAction
            RaiseEvent OnRunPostAction(Me)
        Finally
            m_state = ScheduleState.Idle
            m_lastTime = Now
        End Try
    End Sub

    ''' <summary>
    ''' The parameters of whichever of the two actions is running now.
    ''' </summary>
    Public Function GetActionParameters() As ActionParameter()
        If m_state = ScheduleState.RunningPostAction Then Return PostActionParameters
        Return ActionParameters
    End Function

    ''' <summary>
    ''' Sets the next run time: after a run, or with RefreshOnly only when it was missed.
    ''' </summary>
    Friend MustOverride Sub CalculateNextInvokeTime(Optional ByVal RefreshOnly As Boolean = False)

    Protected Function IsInvokeTimeInTimeRange() As Boolean
        Return m_nextTime.TimeOfDay >= m_fromTime AndAlso m_nextTime.TimeOfDay <= m_toTime
    End Function

    ''' <summary>
    ''' With no day ticked every day is allowed, so the weekday loops end.
    ''' </summary>
    Protected Function CanInvokeOnNextWeekDay() As Boolean
        Return Not WeekDays.Contains(True) OrElse WeekDays(m_nextTime.DayOfWeek)
    End Function
End Class
