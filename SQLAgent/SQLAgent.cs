using System;
using System.Configuration.Install;
using System.Diagnostics;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.ServiceProcess;

public class SQLAgent : ServiceBase
{
	public enum CustomCommand
	{
		ReloadSettings = 128,
		SaveSettings = 129
	}

	private long Counter = 0L;

    protected string SettingsPath;

    private System.ComponentModel.IContainer components;

    internal virtual System.Diagnostics.EventLog Log { get => _Log; [MethodImpl(MethodImplOptions.Synchronized)] set { EntryWrittenEventHandler handler = Log_EntryWritten;
            if (_Log != null)
            {
                _Log.EntryWritten -= handler;
            }

            _Log = value;
            if (_Log != null)
            {
                _Log.EntryWritten += handler;
            }
        } }
    private System.Diagnostics.EventLog _Log;

    [System.Diagnostics.DebuggerStepThrough()]
    private void InitializeComponent()
	{
        this.Log = new System.Diagnostics.EventLog();
        ((System.ComponentModel.ISupportInitialize)(this.Log)).BeginInit();
        // 
        // Log
        // 
        this.Log.Log = "Application";
        this.Log.Source = "SQLAgent";
        // 
        // SQLAgent
        // 
        this.ServiceName = "SQLAgent";
        ((System.ComponentModel.ISupportInitialize)(this.Log)).EndInit();
	}

	public SQLAgent()
		: base()
	{
		SettingsPath = My.MyProject.Application.Info.DirectoryPath + "\\" +  My.MySettingsProperty.Settings.SchedulesFilename;
        InitializeComponent();
	}


	protected void SetLog4AllActions(EventScheduler.IActionable[] actionList)
	{
		foreach (EventScheduler.IActionable actionable in actionList)
		{
            if (actionable is EventScheduler.ActionBase action){
                System.Diagnostics.EventLog log = Log;
                action.SetEventLog(ref log);
            }
		}

	}


	protected override void Dispose(bool disposing)
	{

        if (disposing)
		{
			if (components != null)
			{
				components.Dispose();
			}

		}

		base.Dispose(disposing);
	}



	[MTAThread()]
	public static void Main(string[] args)
	{
        if (args.Length > 0) {
            OnSetup(args);
        }
        else {
            ServiceBase[] ServicesToRun;
            ServicesToRun = new ServiceBase[] { new SQLAgent() };
            ServiceBase.Run(ServicesToRun);
        }
	}

	protected override void OnStart(string[] args)
	{
        EventScheduler.Scheduler.Filename = SettingsPath;
        EventScheduler.Scheduler.WorkingMode = EventScheduler.SchedulerWorkingMode.Scheduling;
        Log.WriteEntry("Start getting plugin...", System.Diagnostics.EventLogEntryType.Warning);
        System.Diagnostics.EventLog log = Log;
        EventScheduler.Scheduler.GetPlugins(ref log);
        Log.WriteEntry("Finished getting plugin...", System.Diagnostics.EventLogEntryType.Warning);
		SetLog4AllActions(EventScheduler.Scheduler.Actions);
		SetLog4AllActions(EventScheduler.Scheduler.PostActions);
        try { 
            LoadSettings();
        }
        catch (Exception ex) {
            Log.WriteEntry("Scheduled Action Error: " + ex.StackTrace);
        }

	}

    protected override void OnStop()
	{
        EventScheduler.Scheduler.SaveXml();
	}

    protected override void OnCustomCommand(int command)
	{
		base.OnCustomCommand(command);
		switch (command)
		{
			case (int)CustomCommand.ReloadSettings:
			EventScheduler.Scheduler.Clear();
			LoadSettings();
			break;
			case (int)CustomCommand.SaveSettings:
            EventScheduler.Scheduler.SaveXml();
			break;
		}

	}

	protected override void OnShutdown()
	{
		base.OnShutdown();
		OnStop();
	}

	protected static void OnSetup(string[] args)
	{
		EventLog l = new EventLog();
		l.Source = "SQLAgent";
		if (args[0] == "-i")
		{
			try
			{
				ManagedInstallerClass.InstallHelper(new string[] { Assembly.GetExecutingAssembly().Location });
				l.WriteEntry(l.Source + " installed successfully");
			}
			catch (Exception e)
			{
				l.WriteEntry(l.Source + " installation failed: " + e.Message);
			}
			finally
			{
				l.Close();
			}

		}
		else if (args[0] == "-u")
		{
			ManagedInstallerClass.InstallHelper(new string[] { "/u", Assembly.GetExecutingAssembly().Location });
		}
		else
		{
			foreach (string x in args)
			{
				string[] opt = x.Split('=');
				if (opt[0].ToLower() == "-x")
				{
					Process MSIExec = new Process();
					string productCode = opt[1];
					MSIExec.StartInfo.FileName = Environment.GetFolderPath(System.Environment.SpecialFolder.System) + "\\\\msiexec.exe";
					MSIExec.StartInfo.Arguments = " /x \"" + productCode.Replace("\"", "") + "\"";
                    MSIExec.Start();                    
					return;
				}
			}
		}

	}


    protected void LoadSettings()
    {
        EventScheduler.Scheduler.Clear();
        if (!EventScheduler.Scheduler.LoadXml()) {
            Log.WriteEntry("File not found (" + EventScheduler.Scheduler.Filename + ")", System.Diagnostics.EventLogEntryType.Error);
        }
    }

    private void Log_EntryWritten(object sender, System.Diagnostics.EntryWrittenEventArgs e)
    {
    }

}
