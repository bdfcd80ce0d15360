/*
 * Code-behind for the settings tab; the constructor only loads its XAML content.
 */
using System.Windows.Controls;

namespace Syvafen.Fenix.SpolecnySpoustec.Controls
{
    public partial class LiveBackgroundSettingsTabControl : UserControl
    {
        public LiveBackgroundSettingsTabControl()
        {
            InitializeComponent();
        }
    }
}
