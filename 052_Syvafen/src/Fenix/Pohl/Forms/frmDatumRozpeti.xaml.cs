/*
 * Code-behind of a dialog closed by its OK or Storno button; IsStorno tells which one closed it.
 */
using System.Windows;

namespace Syvafen.Fenix.Pohl.Forms
{
    /// <summary>
    /// Interaction logic for frmDatumRozpeti.xaml
    /// </summary>
    public partial class FrmDatumRozpeti : Window
    {
        public FrmDatumRozpeti()
        {
            InitializeComponent();

            // Defaults to true, so only BtnOK_Click reports acceptance and any other way of
            // closing reads as cancel.
            IsStorno = true;
        }

        internal bool IsStorno { get; private set; }

        private void btnStorno_Click(object sender, RoutedEventArgs e)
        {
            IsStorno = true;
            Close();
        }

        private void BtnOK_Click(object sender, RoutedEventArgs e)
        {
            IsStorno = false;
            Close();
        }
    }
}
