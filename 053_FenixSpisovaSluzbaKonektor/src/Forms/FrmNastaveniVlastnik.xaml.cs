/*
 * Window for owner settings whose constructor only loads the markup. It sets no title in code and
 * makes no DataContext check.
 */
using System.Windows;
using System.Windows.Controls;
using Fenix.SpisovaSluzba.Konektor;

namespace Fenix.SpisovaSluzba.Konektor.Forms
{
    /// <summary>
    /// Interaction logic for FrmNastaveniVlastnik.xaml
    /// </summary>
    public partial class FrmNastaveniVlastnik : Window
    {
        public FrmNastaveniVlastnik()
        {
            InitializeComponent();
        }
    }
}
