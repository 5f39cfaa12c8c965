using System;
using System.Diagnostics;
using EventScheduler;

/// <summary>The configuration program: opens the scheduler's screen on the service's schedules file.</summary>
public static class Program
{
    [STAThread]
    public static void Main()
    {
        Scheduler.Filename = System.IO.Path.Combine(My.MyProject.Application.Info.DirectoryPath, My.MySettings.Default.SchedulesFilename);
        Scheduler.WorkingMode = SchedulerWorkingMode.Configuration;
        EventLog log = null;
        Scheduler.GetPlugins(ref log);
        Scheduler.LoadXml();
        SchedulerUI.ShowSchedules();
    }
}
