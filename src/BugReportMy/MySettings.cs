namespace BugReport.My {
    
    
    // The application's settings, read through My.Settings (MySettingsProperty).
    internal sealed partial class MySettings : global::System.Configuration.ApplicationSettingsBase {
        
        private static MySettings defaultInstance = ((MySettings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new MySettings())));
        
        public static MySettings Default {
            get {
                return defaultInstance;
            }
        }
        
        // The address of the bug tracker's ReportBug web service; the stand-in in stubs/BugTracker listens there.
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("http://localhost:8088/BugTracker/ReportBug.asmx")]
        public string BugReport_BugTracker_ReportBug {
            get {
                return ((string)(this["BugReport_BugTracker_ReportBug"]));
            }
        }
    }
}
