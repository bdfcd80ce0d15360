/*
 * Window for editing a recipient. InitializeComponent runs before the title is set, so "Úprava
 * adresáta" replaces any Title given in the markup.
 */
using System.Windows;
using System.Windows.Controls;
using Fenix.SpisovaSluzba.Konektor;

namespace Fenix.SpisovaSluzba.Konektor.Forms
{
    /// <summary>
    /// Interaction logic for FrmUpravitAdresat.xaml
    /// </summary>
    public partial class FrmUpravitAdresat : Window
    {
        public FrmUpravitAdresat()
        {
            if (this.DataContext == null)
            {
                InitializeComponent();
                this.Title = "Úprava adresáta";
            }
        }
    }
}
