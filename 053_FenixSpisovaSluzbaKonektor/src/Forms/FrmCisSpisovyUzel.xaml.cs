using Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels;
using System.Windows;

namespace Fenix.SpisovaSluzba.Konektor.Forms
{
    /// <summary>
    /// Interaction logic for FrmCisSpisovyUzel.xaml
    /// </summary>
    public partial class FrmCisSpisovyUzel : Window
    {
        /// <summary>
        /// InitializeComponent and the title are skipped if a DataContext is already present when
        /// the constructor runs.
        /// </summary>
        public FrmCisSpisovyUzel()
        {
            if (this.DataContext == null)
            {
                InitializeComponent();
                Title = "Spisový uzel";
            }
        }
    }
}
