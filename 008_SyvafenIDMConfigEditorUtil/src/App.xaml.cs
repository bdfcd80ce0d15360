using System.Windows;

namespace Syvafen.IDM.ConfigEditorUtil
{
    /// <summary>
    /// Interaction logic for App.xaml
    /// </summary>
    public partial class App : Application
    {
    }
}
