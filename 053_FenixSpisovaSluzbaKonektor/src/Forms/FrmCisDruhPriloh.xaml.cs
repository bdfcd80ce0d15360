/*
 * Window code-behind that loads its XAML layout and sets a fixed title in the constructor, only
 * while the DataContext is still null.
 */
using System.Windows;

namespace Fenix.SpisovaSluzba.Konektor.Forms
{
    /// <summary>
    /// Interaction logic for FrmCisDruhPriloh.xaml
    /// </summary>
    public partial class FrmCisDruhPriloh : Window
    {
        public FrmCisDruhPriloh()
        {
            if (this.DataContext == null)
            {
                InitializeComponent();
                Title = "Druh příloh";
            }
        }
    }
}
