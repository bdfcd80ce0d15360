namespace Syvafen.IDM.ConfigEditorUtil.Properties
{
    /// <summary>
    /// Strings of Resources.resx.
    /// </summary>
    internal static class Resources
    {
        private static readonly System.Resources.ResourceManager manager = new System.Resources.ResourceManager("Syvafen.IDM.ConfigEditorUtil.Properties.Resources", typeof(Resources).Assembly);

        internal static string RorMainTitle => manager.GetString("RorMainTitle");
        internal static string RorMainTitleStyle => manager.GetString("RorMainTitleStyle");
        internal static string OpenConfigurationFileDialogFilterExe => manager.GetString("OpenConfigurationFileDialogFilterExe");
        internal static string OpenConfigurationFileDialogFilterPictures => manager.GetString("OpenConfigurationFileDialogFilterPictures");
    }
}
