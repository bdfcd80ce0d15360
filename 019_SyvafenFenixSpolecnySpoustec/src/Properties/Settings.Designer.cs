namespace Syvafen.Fenix.SpolecnySpoustec.Properties
{
    /// <summary>
    /// User settings of the launcher (Settings.settings): the news-feed posts already read.
    /// </summary>
    internal sealed partial class Settings : System.Configuration.ApplicationSettingsBase
    {
        public static Settings Default { get; } = (Settings)Synchronized(new Settings());

        [System.Configuration.UserScopedSetting]
        [System.Configuration.DefaultSettingValue("<?xml version=\"1.0\" encoding=\"utf-16\"?><ArrayOfString xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\" />")]
        public System.Collections.Specialized.StringCollection DisplayedInfokanalPosts
        {
            get { return (System.Collections.Specialized.StringCollection)this["DisplayedInfokanalPosts"]; }
            set { this["DisplayedInfokanalPosts"] = value; }
        }
    }
}
