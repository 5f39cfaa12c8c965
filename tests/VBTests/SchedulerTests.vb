Imports System.IO
Imports System.Threading

''' <summary>
''' An action for the scheduler's tests: records the parameters and result it is run with.
''' </summary>
Public Class RecordingAction
    Implements IActionable

    Public Shared ReadOnly Runs As New List(Of String)

    Public Sub ActionRun(ByVal s As Schedule) Implements IActionable.ActionRun
        SyncLock Runs
            Runs.Add(s.Name & ":" & ActionParameter.ArrayToString(s.GetActionParameters()) & ":" & CStr(s.ActionResult))
        End SyncLock
        s.ActionResult = "result of " & s.Name
    End Sub

    Public ReadOnly Property ActionText() As String Implements IActionable.ActionText
        Get
            Return "Record"
        End Get
    End Property

    Public ReadOnly Property ActionParameters() As ActionParameter() Implements IActionable.ActionParameters
        Get
            Return {New ActionParameter("P", "")}
        End Get
    End Property

    Public ReadOnly Property AllowedToBeUsedAsAction() As Boolean Implements IActionable.AllowedToBeUsedAsAction
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property AllowedToBeUsedAsPostAction() As Boolean Implements IActionable.AllowedToBeUsedAsPostAction
        Get
            Return True
        End Get
    End Property
End Class

''' <summary>
''' The scheduler is shared state, so its tests run one after another in this class.
''' </summary>
Public Class SchedulerTests
    Implements IDisposable

    Private ReadOnly m_events As New List(Of String)

    Public Sub New()
        Scheduler.WorkingMode = SchedulerWorkingMode.Configuration
        Scheduler.Clear()
        Scheduler.Actions = {New RecordingAction}
        Scheduler.PostActions = {New RecordingAction}
        SyncLock RecordingAction.Runs
            RecordingAction.Runs.Clear()
        End SyncLock
        AddHandler Scheduler.OnSchedulerEvent, AddressOf Record
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Scheduler.WorkingMode = SchedulerWorkingMode.Configuration
        RemoveHandler Scheduler.OnSchedulerEvent, AddressOf Record
        Scheduler.Clear()
    End Sub

    Private Sub Record(ByVal type As SchedulerEventType, ByVal name As String)
        SyncLock m_events
            m_events.Add(type.ToString & " " & name)
        End SyncLock
    End Sub

    Private Shared Function Hooked(ByVal sc As Schedule) As Schedule
        sc.ActionParameters = {New ActionParameter("P", "action")}
        sc.PostActionParameters = {New ActionParameter("P", "post")}
        AddHandler sc.OnRunAction, AddressOf Scheduler.Actions(sc.Action).ActionRun
        AddHandler sc.OnRunPostAction, AddressOf Scheduler.PostActions(sc.PostAction).ActionRun
        Return sc
    End Function

    Private Function WaitFor(ByVal text As String) As Boolean
        For i As Integer = 1 To 100
            SyncLock m_events
                If m_events.Contains(text) Then Return True
            End SyncLock
            Thread.Sleep(50)
        Next
        Return False
    End Function

    <Fact>
    Public Sub AddFindAndRemove_RaiseTheirEvents()
        Scheduler.AddSchedule(New DailySchedule("a", Date.Now), True)
        Scheduler.AddSchedule(New WeeklySchedule("b", Date.Now), False)
        Assert.Equal(2, Scheduler.Count)
        Assert.Equal("b", Scheduler.GetScheduleAt(1).Name)
        Assert.Null(Scheduler.GetSchedule("c"))
        Scheduler.RemoveSchedule("a")
        Scheduler.RemoveSchedule(Scheduler.GetSchedule("b"))
        Assert.Equal(0, Scheduler.Count)
        Assert.Equal({"EventCreated a", "EventDeleted a", "EventDeleted b"}, m_events)
    End Sub

    <Fact>
    Public Sub SaveThenLoad_GivesTheSameSchedulesHookedToTheirActions()
        Scheduler.Filename = Path.GetTempFileName()
        Try
            Dim sc As New IntervalSchedule("every", Date.Today.AddDays(3).AddHours(9), 900, New TimeSpan(8, 0, 0), New TimeSpan(17, 30, 0))
            sc.WeekDays(0) = False
            sc.LastInvokeTime = Date.Today.AddHours(-3)
            Scheduler.AddSchedule(Hooked(sc), False)
            Scheduler.AddSchedule(Hooked(New MonthlySchedule("monthly", Date.Today.AddDays(2))), False)
            Dim once As New OneTimeSchedule("once", Date.Now.AddMinutes(5))
            Scheduler.AddSchedule(Hooked(once), False)
            Scheduler.SaveXml()
            Scheduler.Clear()
            Assert.True(Scheduler.LoadXml())

            Assert.Equal(3, Scheduler.Count)
            Dim loaded As Schedule = Scheduler.GetSchedule("every")
            Assert.IsType(Of IntervalSchedule)(loaded)
            Assert.Equal(ScheduleType.Interval, loaded.Type)
            Assert.Equal(sc.StartTime, loaded.StartTime)
            Assert.Equal(sc.NextInvokeTime, loaded.NextInvokeTime)
            Assert.Equal(sc.LastInvokeTime, loaded.LastInvokeTime)
            Assert.Equal(900, loaded.Interval)
            Assert.Equal(New TimeSpan(17, 30, 0), loaded.EndValidTime.TimeOfDay)
            Assert.Equal(sc.WeekDays, loaded.WeekDays)
            Assert.Equal("P: post", ActionParameter.ArrayToString(loaded.PostActionParameters))
            Assert.Equal(ScheduleType.Monthly, Scheduler.GetSchedule("monthly").Type)
            Assert.Equal(once.NextInvokeTime, Scheduler.GetSchedule("once").NextInvokeTime)
            Assert.Equal(Nothing, Scheduler.GetSchedule("once").LastInvokeTime)

            loaded.RunAction()
            Assert.Equal({"every:P: action:", "every:P: post:result of every"}, RecordingAction.Runs)
        Finally
            File.Delete(Scheduler.Filename)
        End Try
        Assert.False(Scheduler.LoadXml())
    End Sub

    <Fact>
    Public Sub SchedulingMode_RunsADueScheduleThenItsPostActionAndSetsItsNextRun()
        Dim sc As Schedule = Hooked(New IntervalSchedule("due", Date.Now.AddSeconds(-1), 3600))
        Scheduler.AddSchedule(sc, False)
        Scheduler.WorkingMode = SchedulerWorkingMode.Scheduling
        Assert.True(WaitFor("EventInvoked due"))
        Assert.Equal({"due:P: action:", "due:P: post:result of due"}, RecordingAction.Runs)
        Assert.InRange((sc.NextInvokeTime - Date.Now).TotalSeconds, 3500, 3600)
        Assert.Equal(1, Scheduler.Count)
    End Sub

    <Fact>
    Public Sub SchedulingMode_RemovesARunOnceScheduleAfterItsRun()
        Dim once As New OneTimeSchedule("once", Date.Now)
        once.NextInvokeTime = Date.Now
        Scheduler.AddSchedule(Hooked(once), False)
        Scheduler.WorkingMode = SchedulerWorkingMode.Scheduling
        Assert.True(WaitFor("EventDeleted once"))
        Assert.Equal(0, Scheduler.Count)
        Assert.Equal(2, RecordingAction.Runs.Count)
    End Sub

    <Fact>
    Public Sub ConfigurationMode_RunsNothingByTheClock()
        Scheduler.AddSchedule(Hooked(New IntervalSchedule("idle", Date.Now.AddSeconds(-1), 60)), False)
        Thread.Sleep(1500)
        Assert.Empty(RecordingAction.Runs)
    End Sub

    <Fact>
    Public Sub GetPlugins_FindsTheActionsBesideTheLibraryInTheirFullNamesOrder()
        Scheduler.GetPlugins(Nothing)
        Dim names As String() = Scheduler.PostActions.Select(Function(a) a.GetType().FullName).ToArray()
        Assert.Contains(GetType(RecordingAction).FullName, names)
        Assert.Equal(names.OrderBy(Function(n) n, StringComparer.Ordinal), names)
        Assert.All(Scheduler.Actions, Sub(a) Assert.True(a.AllowedToBeUsedAsAction))
    End Sub
End Class
