using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Configuration.Install;
using System.Runtime.CompilerServices;
using System.ServiceProcess;

[RunInstaller(true)]
public class ProjectInstaller : Installer
{
	internal virtual ServiceProcessInstaller ServiceProcessInstaller1 { get; set; }
	internal virtual ServiceInstaller ServiceInstaller1 { get => _ServiceInstaller1; [MethodImpl(MethodImplOptions.Synchronized)] set { InstallEventHandler handler = ServiceInstaller1_Committing;
			if (_ServiceInstaller1 != null)
			{
				_ServiceInstaller1.Committing -= handler;
			}

			_ServiceInstaller1 = value;
			if (_ServiceInstaller1 != null)
			{
				_ServiceInstaller1.Committing += handler;
			}
		} }
	private ServiceInstaller _ServiceInstaller1;

	internal virtual ServiceController ServiceController1 { get; set; }

	private System.ComponentModel.IContainer components; // Required by the Component Designer

	[System.Diagnostics.DebuggerStepThrough()]
	private void InitializeComponent()
	{
		this.ServiceProcessInstaller1 = new System.ServiceProcess.ServiceProcessInstaller();
		this.ServiceInstaller1 = new System.ServiceProcess.ServiceInstaller();
		this.ServiceController1 = new System.ServiceProcess.ServiceController();
		// 
		// ServiceProcessInstaller1
		// 
		this.ServiceProcessInstaller1.Account = System.ServiceProcess.ServiceAccount.LocalSystem;
		this.ServiceProcessInstaller1.Password = null;
		this.ServiceProcessInstaller1.Username = null;
		this.ServiceInstaller1.Description = "This service handles the scheduled operations of SQL Server Express databases";
		this.ServiceInstaller1.DisplayName = "SQL Agent";
		this.ServiceInstaller1.ServiceName = "SQLAgent";
		this.ServiceInstaller1.StartType = System.ServiceProcess.ServiceStartMode.Automatic;
		this.ServiceController1.ServiceName = "SQLAgent";
		this.Installers.AddRange(new System.Configuration.Install.Installer[] { this.ServiceProcessInstaller1, this.ServiceInstaller1});
	}

	public ProjectInstaller() : base()
	{
		InitializeComponent();
	}

	public override void Install(System.Collections.IDictionary stateSaver)
	{
		this.ServiceInstaller1.ServicesDependedOn = new string[]{this.Context.Parameters["SERVICENAME"]};
		base.Install(stateSaver);
	}

	private void ServiceInstaller1_Committing(object sender, System.Configuration.Install.InstallEventArgs e)
	{
	}
}
