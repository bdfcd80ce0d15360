/*
 * Window whose SizeChanged handler keeps windowsFormsHost1 sized to the window minus a fixed
 * margin.
 */
using Microsoft.Reporting.WinForms;
using System.Windows;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Interaction logic for frmPrint.xaml
    /// </summary>
    public partial class frmPrint : Window
    {
       
        /// <summary>
        /// Konstruktor.
        /// </summary>
        public frmPrint()
        {
            InitializeComponent();
            this.SizeChanged += FrmPrint_SizeChanged;
        }

        private void FrmPrint_SizeChanged(object sender, SizeChangedEventArgs e)
        {
            // Truncates to whole units and subtracts the margins: an 800 by 600 window gives a 790
            // by 570 host.
            windowsFormsHost1.Width = (int)e.NewSize.Width -10;
            windowsFormsHost1.Height = (int)e.NewSize.Height - 30;
        }
    }
}
