using System.Windows;
using System.Windows.Controls;

namespace Syvafen.IDM.ConfigEditorUtil
{
    /// <summary>
    /// Start-up screen of the configuration editor.
    /// </summary>
    public class SplashScreen : Window
    {
        public SplashScreen()
        {
            WindowStyle = WindowStyle.None;
            ResizeMode = ResizeMode.NoResize;
            ShowInTaskbar = false;
            Topmost = true;
            Width = 360;
            Height = 120;
            WindowStartupLocation = WindowStartupLocation.CenterScreen;
            Content = new TextBlock { Text = "Konfigurace IDM a KZR", FontSize = 20, HorizontalAlignment = HorizontalAlignment.Center, VerticalAlignment = VerticalAlignment.Center };
        }
    }
}
