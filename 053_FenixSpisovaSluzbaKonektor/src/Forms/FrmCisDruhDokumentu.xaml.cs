/*
 * Window code-behind whose constructor loads the XAML layout and sets a fixed title, but only
 * while no DataContext has been set on the window.
 */
using Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels;
using System.Windows;

namespace Fenix.SpisovaSluzba.Konektor.Forms
{
    /// <summary>
    /// Interaction logic for FrmCisDruhDokumentu.xaml
    /// </summary>
    public partial class FrmCisDruhDokumentu : Window
    {
        public FrmCisDruhDokumentu()
        {
            if (this.DataContext == null)
            {
                InitializeComponent();
                Title = "Druh dokumentu";
            }
        }
    }
}
