namespace GARTETRA
{
    [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
    internal sealed class Settings : global::System.Configuration.ApplicationSettingsBase
    {
        private static bool addedHandler;
        private static Settings defaultInstance = new Settings();
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public Settings() : base()
        {
        }

        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced), global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        private static void AutoSaveSettings(object sender, global::System.EventArgs e)
        {
            if (My.MyProject.Application.SaveMySettingsOnExit)
            {
                My.MySettingsProperty.Settings.Save();
            }
        }

        public static Settings Default
        {
            get
            {
                if (!addedHandler)
                {
                    My.MyProject.Application.Shutdown += AutoSaveSettings;
                    addedHandler = true;
                }
                return defaultInstance;
            }
        }
    }
}
