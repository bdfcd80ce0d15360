using System.Drawing;

namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// What the main window shows of the application: its icon and title.
    /// </summary>
    public class ApplicationModel
    {
        public Icon Icon { get; set; }

        public string MainFormTitle { get; set; }
    }
}
