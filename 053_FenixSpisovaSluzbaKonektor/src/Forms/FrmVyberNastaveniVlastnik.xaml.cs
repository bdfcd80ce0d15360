/*
 * Window for choosing owner settings. Title and markup are set up only when DataContext is null,
 * with the title assigned before InitializeComponent runs.
 */
using System.Windows;
using System.Windows.Controls;
using Fenix.SpisovaSluzba.Konektor;

namespace Fenix.SpisovaSluzba.Konektor.Forms
{
    /// <summary>
    /// Interaction logic for FrmVyberNastaveniVlastnik.xaml
    /// </summary>
    public partial class FrmVyberNastaveniVlastnik : Window
    {
        public FrmVyberNastaveniVlastnik()
        {
            if (this.DataContext == null)
            {
                this.Title = "Vyběr nastavení";
                InitializeComponent();
            }
        }
    }
}
