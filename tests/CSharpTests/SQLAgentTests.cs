using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Threading;
using EventScheduler;
using Xunit;

/// <summary>The service, driven through its own handlers as the service host calls them.</summary>
[Collection("Scheduler")]
public class SQLAgentTests : IDisposable
{
    class Agent : SQLAgent
    {
        public Agent(string settingsPath) { SettingsPath = settingsPath; }
        public void Start() => OnStart(new string[0]);
        public void Stop() => OnStop();
        public void Command(CustomCommand command) => OnCustomCommand((int)command);
    }

    /// <summary>This machine's PostgreSQL through ODBC, as the PostgreSQL environment names it.</summary>
    internal static readonly string OdbcConnection = "Driver={PostgreSQL Unicode};Server=127.0.0.1;Port=5432;Database=" + Environment.GetEnvironmentVariable("PGDATABASE") +
        ";Uid=" + Environment.GetEnvironmentVariable("PGUSER") + ";Pwd=" + Environment.GetEnvironmentVariable("PGPASSWORD") + ";";

    readonly string folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName;
    readonly string schedules;
    readonly EventLog log;

    public SQLAgentTests()
    {
        schedules = Path.Combine(folder, "Schedules.xml");
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" + Path.Combine(folder, "log"));
        log = new EventLog("Application", ".", "SQLAgent");
    }

    public void Dispose()
    {
        Scheduler.WorkingMode = SchedulerWorkingMode.Configuration;
        Scheduler.Clear();
        Directory.Delete(folder, true);
    }

    string[] Entries() => log.Entries.Cast<EventLogEntry>().Select(e => e.EntryType + " " + e.Message).ToArray();

    /// <summary>Waits for an entry that the service writes on its timer's thread; an entry being written can't be read yet.</summary>
    bool WaitForEntry(Func<string, bool> match)
    {
        for (int i = 0; i < 100; i++, Thread.Sleep(50))
        {
            try { if (Entries().Any(match)) return true; }
            catch (NullReferenceException) { }
        }
        return false;
    }

    /// <summary>Writes a schedules file of one interval schedule of ExecuteSQL, first due at the given time.</summary>
    void WriteSchedules(string name, DateTime due)
    {
        EventLog none = null;
        Scheduler.GetPlugins(ref none);
        var sc = new IntervalSchedule(name, due, 3600);
        sc.Action = Array.FindIndex(Scheduler.Actions, a => a.ActionText == "SQL Command");
        sc.ActionParameters = Scheduler.Actions[sc.Action].ActionParameters;
        sc.ActionParameters[0].Value = "System.Data.Odbc";
        sc.ActionParameters[1].Value = OdbcConnection;
        sc.ActionParameters[2].Value = "SELECT 1";
        Scheduler.Clear();
        Scheduler.Filename = schedules;
        Scheduler.AddSchedule(sc, false);
        Scheduler.SaveXml();
        Scheduler.Clear();
    }

    [Fact]
    public void Start_LoadsThePluginsAndTheFileAndRunsADueScheduleByTheClock()
    {
        WriteSchedules("due", DateTime.Now.AddSeconds(2));
        var agent = new Agent(schedules);
        agent.Start();
        Assert.True(WaitForEntry(e => e.StartsWith("Information SQL Command executed by schedule \"due\"") && e.EndsWith("Query returned 1 rows.")));
        Assert.Equal(new[] { "Warning Start getting plugin...", "Warning Finished getting plugin..." }, Entries().Take(2));
        Assert.Equal(SchedulerWorkingMode.Scheduling, Scheduler.WorkingMode);

        agent.Stop();
        Assert.Contains("<LastInvokeTime>" + DateTime.Now.ToString("yyyy-MM-dd"), File.ReadAllText(schedules));
    }

    [Fact]
    public void Start_LogsAMissingSchedulesFileAsAnError()
    {
        new Agent(schedules).Start();
        Assert.Contains("Error File not found (" + schedules + ")", Entries());
        Assert.Equal(0, Scheduler.Count);
    }

    [Fact]
    public void CustomCommands_ReloadTheFileAndSaveIt()
    {
        WriteSchedules("first", DateTime.Now.AddDays(1));
        var agent = new Agent(schedules);
        agent.Start();
        Assert.NotNull(Scheduler.GetSchedule("first"));

        WriteSchedules("second", DateTime.Now.AddDays(1));
        agent.Command(SQLAgent.CustomCommand.ReloadSettings);
        Assert.Equal(1, Scheduler.Count);
        Assert.NotNull(Scheduler.GetSchedule("second"));

        Scheduler.RemoveSchedule("second");
        agent.Command(SQLAgent.CustomCommand.SaveSettings);
        Assert.DoesNotContain("second", File.ReadAllText(schedules));
    }
}
