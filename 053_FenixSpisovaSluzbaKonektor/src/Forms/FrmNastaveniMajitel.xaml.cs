/*
 * Window for owner settings. Title and markup are set up only when DataContext is null; the title
 * is assigned before InitializeComponent.
 */
using System.Windows;
using System.Windows.Controls;

using Fenix.SpisovaSluzba.Konektor;

namespace Fenix.SpisovaSluzba.Konektor.Forms
{
    /// <summary>
    /// Interaction logic for FrmNastaveniMajitel.xaml
    /// </summary>
    public partial class FrmNastaveniMajitel : Window
    {
        public FrmNastaveniMajitel()
        {
            if (this.DataContext == null)
            {
                this.Title = "Nastaveni majitel";
                InitializeComponent();
            }
        }
    }
}
