/*
 * Code-behind of a dialog whose OK and Storno buttons close it and record in IsStorno which one
 * was used.
 */
using System.Windows;

namespace Syvafen.Fenix.Pohl.Forms
{
    /// <summary>
    /// Interaction logic for frmDatum.xaml
    /// </summary>
    public partial class FrmDatum : Window
    {
        public FrmDatum()
        {
            InitializeComponent();

            // Starts as true, so closing the window any other way, such as with the title-bar
            // button, counts as cancel.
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
