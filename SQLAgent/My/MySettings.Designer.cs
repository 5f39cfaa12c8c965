namespace My
{
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "8.0.0.0")]
    [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
    internal sealed class MySettings : global::System.Configuration.ApplicationSettingsBase
    {
        private static MySettings defaultInstance = ((MySettings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new MySettings())));
        
        #region " Code for Application Settings "

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public MySettings() : 
                base()
        {
        }
        
        public static MySettings Default
        {
            get
            {
                return defaultInstance;
            }
        }
        #endregion

        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Schedules.xml")]
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        public string SchedulesFilename
        {
            get
            {
                return ((string)(this["SchedulesFilename"]));
            }
        }

        /// <summary>
        /// Windows service that will be started before the SQL Agent
        /// </summary>
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("MSSQL$SQLEXPRESS")]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public string DependsOn
        {
            get
            {
                return ((string)(this["DependsOn"]));
            }
        }
    }
}
