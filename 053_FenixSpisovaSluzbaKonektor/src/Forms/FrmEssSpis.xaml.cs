/*
 * Window for an eSSL file that loads its XAML and sets its title only when no data context is set
 * yet.
 */
using System.Windows;

namespace Fenix.SpisovaSluzba.Konektor.Forms
{
    /// <summary>
    /// Interakční logika pro FrmEssSpis.xaml
    /// </summary>
    public partial class FrmEssSpis : Window
    {
        public FrmEssSpis()
        {
            if (DataContext == null)
            {
                InitializeComponent();
                Title = "eSSL Spis";
            }
        }
    }
}
