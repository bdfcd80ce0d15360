using System.Windows.Controls;
using Syvafen.Fenix.SpolecnySpoustec.Models.Abstracts;

namespace Syvafen.Fenix.SpolecnySpoustec.Models
{
    /// <summary>
    /// One running module of the main window: the module and the grid and tab that host it.
    /// </summary>
    public class MainWindowModel
    {
        public Aplikace ModulAplikace { get; set; }
        public Grid ModulAplikaceGrid { get; set; }
        public TabItem ModulAplikaceTabItem { get; set; }
    }
}
