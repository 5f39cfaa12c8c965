Imports System.IO
Imports System.Reflection
Imports System.Xml.Serialization

''' <summary>
''' Holds the schedules and the action plug-ins, saves and loads the schedules file, and in the
''' Scheduling mode runs each due schedule by the clock. Listeners hear of created, deleted and
''' invoked schedules through OnSchedulerEvent.
''' </summary>
Public NotInheritable Class Scheduler

    Private Shared ReadOnly m_schedules As New List(Of Schedule)
    Private Shared ReadOnly m_tickLock As New Object
    Private Shared m_workingMode As SchedulerWorkingMode = SchedulerWorkingMode.Configuration
    Private Shared m_timer As System.Threading.Timer
    Private Shared m_log As EventLog

    Public Shared Event OnSchedulerEvent As SchedulerEventDelegate

    ''' <summary>
    ''' The schedules XML file.
    ''' </summary>
    Public Shared Property Filename As String = "Schedules.xml"
    Public Shared Property Actions As IActionable() = {}
    Public Shared Property PostActions As IActionable() = {}

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Scheduling runs the due schedules every second; Configuration runs nothing by the clock.
    ''' </summary>
    Public Shared Property WorkingMode() As SchedulerWorkingMode
        Get
            Return m_workingMode
        End Get
        Set(ByVal Value As SchedulerWorkingMode)
            m_workingMode = Value
            If m_timer IsNot Nothing Then m_timer.Dispose()
            m_timer = Nothing
            If Value = SchedulerWorkingMode.Scheduling Then m_timer = New System.Threading.Timer(AddressOf RunDueSchedules, Nothing, 1000, 1000)
        End Set
    End Property

    ''' <summary>
    ''' Creates every public IActionable class in the .dll files beside this library, ordered by
    ''' full name so that the schedules' indexes stay the same from run to run.
    ''' </summary>
    Public Shared Sub GetPlugins(ByRef log As EventLog)
        m_log = log
        Dim found As New List(Of IActionable)
        For Each file As String In Directory.GetFiles(Path.GetDirectoryName(GetType(Scheduler).Assembly.Location), "*.dll")
            Try
                For Each t As Type In Assembly.LoadFrom(file).GetExportedTypes()
                    If t.IsClass AndAlso Not t.IsAbstract AndAlso GetType(IActionable).IsAssignableFrom(t) Then found.Add(CType(Activator.CreateInstance(t), IActionable))
                Next
            Catch ex As Exception
                If log IsNot Nothing Then log.WriteEntry("Plugin " & file & " skipped: " & ex.Message, EventLogEntryType.Warning)
            End Try
        Next
        found.Sort(Function(a, b) String.CompareOrdinal(a.GetType().FullName, b.GetType().FullName))
        Actions = found.Where(Function(a) a.AllowedToBeUsedAsAction).ToArray()
        PostActions = found.Where(Function(a) a.AllowedToBeUsedAsPostAction).ToArray()
    End Sub

    Public Shared ReadOnly Property Count() As Integer
        Get
            SyncLock m_schedules
                Return m_schedules.Count
            End SyncLock
        End Get
    End Property

    Public Shared Function GetScheduleAt(ByVal n As Integer) As Schedule
        SyncLock m_schedules
            Return m_schedules(n)
        End SyncLock
    End Function

    Public Shared Function GetSchedule(ByVal name As String) As Schedule
        SyncLock m_schedules
            Return m_schedules.Find(Function(s) s.Name = name)
        End SyncLock
    End Function

    Public Shared Sub AddSchedule(ByVal schedule As Schedule, ByVal raiseEvents As Boolean)
        SyncLock m_schedules
            m_schedules.Add(schedule)
        End SyncLock
        If raiseEvents Then RaiseEvent OnSchedulerEvent(SchedulerEventType.EventCreated, schedule.Name)
    End Sub

    Public Shared Sub RemoveSchedule(ByVal schedule As Schedule)
        SyncLock m_schedules
            If Not m_schedules.Remove(schedule) Then Return
        End SyncLock
        RaiseEvent OnSchedulerEvent(SchedulerEventType.EventDeleted, schedule.Name)
    End Sub

    Public Shared Sub RemoveSchedule(ByVal name As String)
        Dim schedule As Schedule = GetSchedule(name)
        If schedule IsNot Nothing Then RemoveSchedule(schedule)
    End Sub

    Public Shared Sub Clear()
        SyncLock m_schedules
            m_schedules.Clear()
        End SyncLock
    End Sub

    Private Shared Function CreateSerializer() As XmlSerializer
        Return New XmlSerializer(GetType(Schedule()), {GetType(OneTimeSchedule), GetType(IntervalSchedule), GetType(DailySchedule), GetType(WeeklySchedule), GetType(MonthlySchedule)})
    End Function

    Public Shared Sub SaveXml()
        Dim all As Schedule()
        SyncLock m_schedules
            all = m_schedules.ToArray()
        End SyncLock
        Using writer As New StreamWriter(Filename)
            CreateSerializer().Serialize(writer, all)
        End Using
    End Sub

    ''' <summary>
    ''' Adds the schedules of the file, each hooked to its action and post-action, with the next
    ''' run times that were missed refreshed; a run-once schedule still ahead is kept as saved.
    ''' False when the file is missing.
    ''' </summary>
    Public Shared Function LoadXml() As Boolean
        If Not File.Exists(Filename) Then Return False
        Dim loaded As Schedule()
        Using reader As New StreamReader(Filename)
            loaded = CType(CreateSerializer().Deserialize(reader), Schedule())
        End Using
        For Each sc As Schedule In loaded
            AddHandler sc.OnRunAction, AddressOf Actions(sc.Action).ActionRun
            AddHandler sc.OnRunPostAction, AddressOf PostActions(sc.PostAction).ActionRun
            If sc.Type <> ScheduleType.RunOnce OrElse sc.NextInvokeTime < Now Then sc.CalculateNextInvokeTime(True)
            AddSchedule(sc, True)
        Next
        Return True
    End Function

    ''' <summary>
    ''' Runs each schedule whose next run time has come, then sets its next run; a run-once
    ''' schedule is removed after its run. A tick that finds the last one still running skips.
    ''' </summary>
    Private Shared Sub RunDueSchedules(ByVal state As Object)
        If Not System.Threading.Monitor.TryEnter(m_tickLock) Then Return
        Try
            Dim due As Schedule()
            SyncLock m_schedules
                due = m_schedules.Where(Function(s) s.NextInvokeTime <= Now).ToArray()
            End SyncLock
            For Each sc As Schedule In due
                Try
                    sc.RunAction()
                Catch ex As Exception
                    If m_log IsNot Nothing Then m_log.WriteEntry("Schedule """ & sc.Name & """ failed: " & ex.Message, EventLogEntryType.Error)
                End Try
                sc.CalculateNextInvokeTime()
                RaiseEvent OnSchedulerEvent(SchedulerEventType.EventInvoked, sc.Name)
                If sc.Type = ScheduleType.RunOnce Then RemoveSchedule(sc)
            Next
        Finally
            System.Threading.Monitor.Exit(m_tickLock)
        End Try
    End Sub
End Class
