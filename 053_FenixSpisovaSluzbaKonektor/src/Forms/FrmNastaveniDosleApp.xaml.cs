/*
 * Code-behind for a second eSSL settings window that only sets its title and loads its XAML when
 * no DataContext is set yet; it has no handlers.
 */
using System.Windows;
using System.Windows.Controls;

namespace Fenix.SpisovaSluzba.Konektor.Forms
{
    /// <summary>
    /// Interaction logic for FrmNastaveniDosleApp.xaml
    /// </summary>
    public partial class FrmNastaveniDosleApp : Window
    {
        public FrmNastaveniDosleApp()
        {
            if (this.DataContext == null)
            {
                this.Title = "Nastavení eSSL";
                InitializeComponent();
            }
        }
    }
}
