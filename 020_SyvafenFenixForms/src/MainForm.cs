using System.Windows.Forms;

namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// The application's main window, made by MainFormBuilder.
    /// </summary>
    public class MainForm : Form
    {
    }
}
