Imports System.IO
Imports System.Net.Sockets

''' <summary>
''' Starts the SMS gateway stand-in with a record file of its own, and points the plug-ins' gateway
''' setting at it (a program does so in its .config, which the test host does not read).
''' </summary>
Public Class GatewayFixture
    Implements IDisposable

    Public ReadOnly RecordFile As String = Path.GetTempFileName()
    Private ReadOnly m_gateway As Process

    Public Sub New()
        Dim settings As Configuration.ApplicationSettingsBase = CType(Type.GetType("My.MySettings, App").GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
        settings("SchedulerActions_com_esendex_www_SendService") = "http://127.0.0.1:18089/SendService.asmx"
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SmsGatewayStub.exe")
        m_gateway = Process.Start(New ProcessStartInfo("mono", """" & exe & """ 18089 """ & RecordFile & """") With {.UseShellExecute = False})
        For i As Integer = 1 To 100
            Try
                Using client As New TcpClient("127.0.0.1", 18089)
                    Return
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_gateway.Kill()
        File.Delete(RecordFile)
    End Sub
End Class

''' <summary>
''' The plug-ins, found by GetPlugins and run through a schedule as the scheduler runs it, against
''' this machine's PostgreSQL (PGHOST, PGUSER, PGPASSWORD, PGDATABASE) and the gateway stand-in.
''' Their entries go to an event log kept in files (Mono's local event log).
''' </summary>
Public Class ActionTests
    Implements IClassFixture(Of GatewayFixture)

    Private ReadOnly m_gateway As GatewayFixture
    Private ReadOnly m_log As EventLog
    Private Shared ReadOnly Database As String = Environment.GetEnvironmentVariable("PGDATABASE")
    Private Shared ReadOnly Connection As String = "Driver={PostgreSQL Unicode};Server=127.0.0.1;Port=5432;Database=" & Database & ";Uid=" & Environment.GetEnvironmentVariable("PGUSER") & ";Pwd=" & Environment.GetEnvironmentVariable("PGPASSWORD") & ";"

    Public Sub New(ByVal gateway As GatewayFixture)
        m_gateway = gateway
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName)
        m_log = New EventLog("Application", ".", "SQLAgent")
        Scheduler.GetPlugins(m_log)
        For Each action As ActionBase In Scheduler.Actions.Concat(Scheduler.PostActions).OfType(Of ActionBase)()
            action.SetEventLog(m_log)
        Next
    End Sub

    Private Function Entries() As String()
        Return m_log.Entries.Cast(Of EventLogEntry)().Select(Function(e) e.EntryType.ToString & " " & e.Message).ToArray()
    End Function

    ''' <summary>
    ''' A due schedule of the action and post-action named, run as the scheduler runs it.
    ''' </summary>
    Private Shared Function Run(ByVal action As String, ByVal parameters As Object(), Optional ByVal postAction As String = "None", Optional ByVal postParameters As Object() = Nothing) As Schedule
        Dim sc As New OneTimeSchedule("job", Date.Now)
        sc.Action = Array.FindIndex(Scheduler.Actions, Function(a) a.ActionText = action)
        sc.PostAction = Array.FindIndex(Scheduler.PostActions, Function(a) a.ActionText = postAction)
        sc.ActionParameters = Scheduler.Actions(sc.Action).ActionParameters
        sc.PostActionParameters = Scheduler.PostActions(sc.PostAction).ActionParameters
        For i As Integer = 0 To parameters.Length - 1
            sc.ActionParameters(i).Value = parameters(i)
        Next
        For i As Integer = 0 To If(postParameters, {}).Length - 1
            sc.PostActionParameters(i).Value = postParameters(i)
        Next
        AddHandler sc.OnRunAction, AddressOf Scheduler.Actions(sc.Action).ActionRun
        AddHandler sc.OnRunPostAction, AddressOf Scheduler.PostActions(sc.PostAction).ActionRun
        sc.RunAction()
        Return sc
    End Function

    <Fact>
    Public Sub ExecuteSQL_KeepsTheRowsAsTheResultAndLogsTheirCount()
        Dim sc As Schedule = Run("SQL Command", {"System.Data.Odbc", Connection, "SELECT 42 AS answer UNION ALL SELECT 7"})
        Dim rows As DataTable = CType(sc.ActionResult, DataTable)
        Assert.Equal(2, rows.Rows.Count)
        Assert.Equal("42", rows.Rows(0)(0).ToString())
        Assert.Contains(Entries(), Function(e) e.StartsWith("Information SQL Command executed by schedule ""job""") AndAlso e.EndsWith("Query returned 2 rows."))

        Run("SQL Command", {"System.Data.Odbc", Connection, "SELEC nothing"})
        Assert.Contains(Entries(), Function(e) e.StartsWith("Error SQL Command executed by schedule ""job""") AndAlso e.Contains(" ERROR ["))
    End Sub

    <Fact>
    Public Sub EsendexSMS_AsThePostActionSendsTheResultThroughTheGateway()
        Run("SQL Command", {"System.Data.Odbc", Connection, "SELECT 42"}, "Esendex SMS", {"+447700900123", "Answer: [RESULTSET]", "user", "secret", "EX0001"})
        Assert.Equal(Of String)({}, Entries().Where(Function(e) e.StartsWith("Error")))
        Assert.Equal({"EX0001" & vbTab & "+447700900123" & vbTab & "Answer: 42" & vbTab & "Text"}, File.ReadAllLines(m_gateway.RecordFile))
        Assert.Contains(Entries(), Function(e) e.StartsWith("Information Esendex SMS executed by schedule ""job"""))

        Run("Esendex SMS", {"+447700900123", "Hello", "", "secret", "EX0001"})
        Assert.Single(File.ReadAllLines(m_gateway.RecordFile))
        Assert.Contains(Entries(), Function(e) e.StartsWith("Error Invalid login"))
    End Sub

    <Fact>
    Public Sub MSSQLBackup_WritesADatedBackupAndDeletesOnlyThisDatabasesOldOnes()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Dim old As String = Path.Combine(folder, Database & "-old.bak"), recent As String = Path.Combine(folder, Database & "-recent.bak"), other As String = Path.Combine(folder, "other-old.bak")
        For Each f As String In {old, recent, other}
            File.WriteAllText(f, "")
        Next
        File.SetLastWriteTime(old, Date.Now.AddDays(-7))
        File.SetLastWriteTime(other, Date.Now.AddDays(-7))
        File.SetLastWriteTime(recent, Date.Now.AddDays(-5))

        Run("SQL Server Backup", {".\SQLExpress", Database, folder, 6})

        Assert.False(File.Exists(old))
        Assert.True(File.Exists(recent))
        Assert.True(File.Exists(other))
        Dim backup As String = Assert.Single(Directory.GetFiles(folder, Database & "-????-??-??-??-??-??.bak"))
        Assert.Contains("PostgreSQL database dump", File.ReadAllText(backup))
        Assert.DoesNotContain(Entries(), Function(e) e.StartsWith("Error"))
        Directory.Delete(folder, True)

        Run("SQL Server Backup", {".\SQLExpress", Database, Nothing, 6})
        Assert.Contains(Entries(), Function(e) e.StartsWith("Error Backup of " & Database & "@.\SQLExpress failed"))
    End Sub

    <Fact>
    Public Sub MSSQLShrink_ShrinksADatabaseThatExistsOnly()
        Run("SQL Server DB Shrink", {".\SQLExpress", Database})
        Assert.Contains("Information SQL Server DB Shrink result:OK", Entries())
        Run("SQL Server DB Shrink", {".\SQLExpress", "no_such_database"})
        Assert.Contains("Information SQL Server DB Shrink result:Database not found", Entries())
    End Sub
End Class
