/*
 * Code-behind for the files window; unlike the settings windows it sets Title after
 * InitializeComponent, so this title overrides any title from the XAML.
 */
using System.Windows;

namespace Fenix.SpisovaSluzba.Konektor.Forms
{
    /// <summary>
    /// Interaction logic for frmFileModel.xaml
    /// </summary>
    public partial class FrmFileModel : Window
    {
        public FrmFileModel()
        {
            if (this.DataContext == null)
            {
                InitializeComponent();

                this.Title = "Soubory";
            }
        }
    }
}
