namespace My {
    /// <summary>
    /// Provides strongly typed access to the application settings.
    /// </summary>
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0")]
    [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
    internal sealed class MySettings : global::System.Configuration.ApplicationSettingsBase {
        private static bool addedHandler;
        private static object addedHandlerLockObject = new object();
        private static MySettings _settingsObj = ((MySettings)(global::System.Configuration.SettingsBase.Synchronized(new MySettings())));

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public MySettings() {
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        private static void AutoSaveSettings(global::System.Object sender, global::System.EventArgs e) {
            if (My.MyProject.Application.SaveMySettingsOnExit) {
                My.MySettings.Default.Save();
            }
        }

        public static MySettings Default {
            get {
                if ((MySettings.addedHandler == false)) {
                    object obj = MySettings.addedHandlerLockObject;
                    System.Threading.Monitor.Enter(obj);
                    try {
                        if ((MySettings.addedHandler == false)) {
                            My.MyProject.Application.Shutdown += new Microsoft.VisualBasic.ApplicationServices.ShutdownEventHandler(MySettings.AutoSaveSettings);
                            MySettings.addedHandler = true;
                        }
                    }
                    finally {
                        System.Threading.Monitor.Exit(obj);
                    }
                }
                return MySettings._settingsObj;
            }
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("MSSQL$SQLEXPRESS")]
        public string SQLServiceName {
            get {
                return ((string)(this["SQLServiceName"]));
            }
            set {
                this["SQLServiceName"] = value;
            }
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("True")]
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        public string CloseServiceOnCloseUI {
            get {
                return ((string)(this["CloseServiceOnCloseUI"]));
            }
        }

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Schedules.xml")]
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        public string SchedulesFilename {
            get {
                return ((string)(this["SchedulesFilename"]));
            }
        }
    }
}
