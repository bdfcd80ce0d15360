/*
 * Modal error dialog that shows an exception's message, with its full ToString text in a details
 * box that can be collapsed. ShowError builds the dialog and blocks until it is closed. The
 * constructor picks the icon from the assembly's resource images by eIconStyle, then calls the
 * details toggle once so the dialog opens collapsed. The copy button puts the full details on the
 * clipboard.
 */
using System;
using System.Diagnostics.CodeAnalysis;
using System.Windows;
using System.Windows.Media.Imaging;

namespace Syvafen.Fenix.Pohl.Forms
{
    public partial class msgBoxWithDetails  : Window
    {
        private nint _hwnd;

        public enum eIconStyle { Chyba = 0, Upozorneni = 1, Otazka = 2}

        /// <summary>
        /// Starts true so that the constructor's toggle call hides the details and flips it to
        /// false. After that, each click alternates between a height of 170 with the details hidden
        /// and 300 with them shown.
        /// </summary>
        private bool _zobrazenePodrobnosti = true;

        public msgBoxWithDetails(Exception Chyba, eIconStyle IconStyle, string Nadpis = "Chyba")
        {
            InitializeComponent();
            txtChyba.Text = Chyba.Message;
            txtPodrobnosti.Text = Chyba.ToString();
            Title = Nadpis;


            BitmapImage myBitmapImage = new BitmapImage();
            myBitmapImage.BeginInit();

            if (IconStyle == eIconStyle.Upozorneni)
            {
                // Pack-relative URIs that resolve to image resources inside the Syvafen.Fenix.Pohl
                // assembly.
                myBitmapImage.UriSource = new Uri("/Syvafen.Fenix.Pohl;component/Images/notice.png", UriKind.Relative);
            }
            else if (IconStyle == eIconStyle.Otazka)
            {
                myBitmapImage.UriSource = new Uri("/Syvafen.Fenix.Pohl;component/Images/question.png", UriKind.Relative);
            }
            else if (IconStyle == eIconStyle.Chyba)
            {
                myBitmapImage.UriSource = new Uri("/Syvafen.Fenix.Pohl;component/Images/error.png", UriKind.Relative);
            }
            myBitmapImage.EndInit();
            imgIcon.Source = myBitmapImage;
            // Passes null event args, which the handler never reads.
            btnPodrobnosti_Click(this, null);
        }

        public static void ShowError(Exception Chyba, eIconStyle IconStyle, string Nadpis = "Chyba")
        {
            var msgBox = new msgBoxWithDetails(Chyba, IconStyle, Nadpis);
            msgBox.ShowDialog();
        }

        private void btnPodrobnosti_Click(object sender, RoutedEventArgs e)
        {
            if (_zobrazenePodrobnosti)
            {
                this.Height = 170;
                txtPodrobnosti.Visibility = System.Windows.Visibility.Hidden;
            }
            else
            {
                this.Height = 300;
                txtPodrobnosti.Visibility = System.Windows.Visibility.Visible;
            }
            _zobrazenePodrobnosti = !_zobrazenePodrobnosti;
        }

        private void btnZavrit_Click(object sender, RoutedEventArgs e)
        {
            Close();
        }

        private void btnCopy_Click(object sender, RoutedEventArgs e)
        {
            // Uses the Windows Forms clipboard and copies the full details text even while the
            // details box is hidden.
            System.Windows.Forms.Clipboard.Clear();
            System.Windows.Forms.Clipboard.SetText(txtPodrobnosti.Text);
        }
    }
}
