/*
 * Code-behind for the documentation tab; the constructor only loads the XAML-defined content.
 */
using System.Windows.Controls;

namespace Syvafen.Fenix.SpolecnySpoustec.Controls
{
    public partial class LiveBackgroundDocumentationTabControl : UserControl
    {
        public LiveBackgroundDocumentationTabControl()
        {
            InitializeComponent();
        }
    }
}
