using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ServiceProcess;
using System.Management;

public class ServiceOptions
{
    public static string InteractWithDesktop(ServiceController serviceController)
    {
        return InteractWithDesktop(serviceController, false);
    }

    public static string InteractWithDesktop(ServiceController serviceController, bool startService)
    {
        string ResultString = "";
        try {
            ConnectionOptions aConnectionOptions = new ConnectionOptions();
            aConnectionOptions.Impersonation = ImpersonationLevel.Impersonate;
            ManagementBaseObject aMethod;
            ManagementScope aManagementScope = new ManagementScope(@"root\CIMV2", aConnectionOptions);
            aManagementScope.Connect();
            ManagementObject aService = new ManagementObject("Win32_Service.Name='" + serviceController.ServiceName + "'" );
            aMethod = aService.GetMethodParameters("Change");
            aMethod["DesktopInteract"] = true;
            aService.InvokeMethod("Change", aMethod, null);
            if (startService)
                serviceController.Start();
        }
        catch (Exception e) {
            ResultString = e.ToString();
        }
        return ResultString;
    }

    public static string InteractWithDesktop(string serviceName)
    {
        string ResultString = "";
        try {
            Microsoft.Win32.RegistryKey Regkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(@"SYSTEM\CurrentControlSet\Services\" + serviceName, true);
            if (Regkey != null) {
                if (Regkey.GetValue("Type") != null) {
                    Regkey.SetValue("Type", Conversions.ToInteger(Regkey.GetValue("Type")) | 256);
                    ResultString = "Added Interact with Desktop flag successfully";
                }
            }
        }
        catch (Exception e) {
            ResultString = e.ToString();
        }
        return ResultString;
    }
}
