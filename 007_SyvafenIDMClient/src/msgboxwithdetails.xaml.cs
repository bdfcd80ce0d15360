/*
 * Modal error dialog that shows an exception's message, with its full text in a collapsible
 * details box that can be copied to the clipboard. ShowError is the entry point: it builds the
 * window, writes the exception to the trace log, then blocks in ShowDialog until the window
 * closes. While the dialog is open, its taskbar button shows a full progress bar in the error
 * state. This is set on first activation and reset to normal when the window closes.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Media.Imaging;
using System.Windows.Interop;
using Syvafen.IDM.Client.Business;
using System.Runtime.InteropServices;

namespace Syvafen.IDM.Client
{
    public partial class msgBoxWithDetails : Window
    {
        /// <summary>
        /// COM taskbar object and window handle; a zero handle means the taskbar state has not been
        /// set yet.
        /// </summary>
        private ITaskbarList _taskbar = null;
        private IntPtr _hwnd = new IntPtr(0);

        public enum eIconStyle : int
        {
            Chyba = 0,
            Upozorneni = 1,
            Otazka = 2
        };

        /// <summary>
        /// Starts true so that the constructor's call to the toggle collapses the details.
        /// </summary>
        private bool _zobrazenePodrobnosti = true;

        public msgBoxWithDetails(Exception Chyba, eIconStyle IconStyle, String Nadpis = "Chyba")
        {
            InitializeComponent();

            //zobrazení informací
            txtChyba.Text = Chyba.Message;
            // Exception.ToString includes the type, message and stack trace, which the details box
            // shows and the copy button copies.
            txtPodrobnosti.Text = Chyba.ToString();

            //vykreslení podle typu chyby
            this.Title = Nadpis;
            BitmapImage myBitmapImage = new BitmapImage();
            myBitmapImage.BeginInit();
            if (IconStyle == eIconStyle.Upozorneni)
            {
                // Relative pack URIs resolve to images compiled into the Syvafen.IDM.Client
                // assembly.
                myBitmapImage.UriSource = new Uri(@"/Syvafen.IDM.Client;component/Images/notice.png", UriKind.Relative);
            }
            else if (IconStyle == eIconStyle.Otazka)
            {
                myBitmapImage.UriSource = new Uri(@"/Syvafen.IDM.Client;component/Images/question.png", UriKind.Relative);
            }
            else if (IconStyle == eIconStyle.Chyba)
            {
                myBitmapImage.UriSource = new Uri(@"/Syvafen.IDM.Client;component/Images/error.png", UriKind.Relative);
            }
            myBitmapImage.EndInit();
            imgIcon.Source = myBitmapImage;

            //schování podrobností
            btnPodrobnosti_Click(this, null);
        }

        /// <summary>
        /// Statická metoda pro zobrazení chyby
        /// </summary>
        /// <param name="Chyba"></param>
        /// <param name="IconStyle"></param>
        /// <param name="Nadpis"></param>
        public static void ShowError(Exception Chyba, eIconStyle IconStyle, String Nadpis="Chyba")
        {
            var msg = new msgBoxWithDetails(Chyba, IconStyle, Nadpis);

            //zápis chyby do logu
            new Core.TraceLog().TraceException(Chyba, "msgBoxWithDetails.ShowError", Core.enTraceLineType.Error);

            msg.ShowDialog();
        }

        /// <summary>
        /// Toggles the details: while they are shown, the window shrinks to height 170 and hides
        /// the box, otherwise it grows to 300 and shows it, then the flag flips. The constructor's
        /// call therefore opens the dialog collapsed.
        /// </summary>
        private void btnPodrobnosti_Click(object sender, RoutedEventArgs e)
        {
            if (_zobrazenePodrobnosti)
            {
                this.Height = 170;
                txtPodrobnosti.Visibility = Visibility.Hidden;
            }
            else
            {
                this.Height = 300;
                txtPodrobnosti.Visibility = Visibility.Visible;
            }

            _zobrazenePodrobnosti = !_zobrazenePodrobnosti;
        }

        private void btnZavrit_Click(object sender, RoutedEventArgs e)
        {
            this.Close();
        }

        private void btnCopy_Click(object sender, RoutedEventArgs e)
        {
            System.Windows.Forms.Clipboard.Clear();
            System.Windows.Forms.Clipboard.SetText(txtPodrobnosti.Text);
        }

        /// <summary>
        /// Nastaví progress bar dole v taskbaru
        /// </summary>
        private void setTaskbar()
        {
            //nastaveno
            if (_hwnd.ToInt64() > 0)
            {
                // Activation happens each time the window regains focus; the stored handle keeps
                // the setup to one run.
                return;
            }

            //info
            WindowInteropHelper helper = new WindowInteropHelper(Window.GetWindow(this));
            // The native handle exists only once the window is shown, which is why this runs from
            // OnActivated rather than the constructor.
            _hwnd = helper.Handle;

            //dll kód pro progress bar v taskbaru
            Type taskBarInstance = Type.GetTypeFromCLSID(new Guid("56FDF344-FD6D-11d0-958A-006097C9A090"), true);
            // GetTypeFromCLSID with true throws if the class is not registered; the as-cast yields
            // null if the object lacks the interface, and then no progress is set.
            _taskbar = Activator.CreateInstance(taskBarInstance) as ITaskbarList;
            if (_taskbar != null)
            {
                //inicializace taskbar progressu
                _taskbar.HrInit();

                //nastavení progress bar
                _taskbar.SetProgressValue(_hwnd, 100, 100);
                // A value of 100 out of 100 fills the bar, which is then shown in the error state.
                _taskbar.SetProgressState(_hwnd, TbpFlag.Error);                
            }
        }

        /// <summary>
        /// obsluha aktivace okna
        /// </summary>
        /// <param name="e"></param>
        protected override void OnActivated(EventArgs e)
        {
            base.OnActivated(e);

            // Base handling runs first, then the taskbar setup.
            setTaskbar();
        }

        /// <summary>
        /// Obsluha uzavření okna
        /// </summary>
        /// <param name="e"></param>
        protected override void OnClosed(EventArgs e)
        {
            base.OnClosed(e);

            //uvedení tashbar do normálu
            if (_taskbar != null)
            {
                // This runs only if the setup created the taskbar object. Clearing both fields
                // afterwards returns the window to the not-yet-set state.
                _taskbar.SetProgressState(_hwnd, TbpFlag.Normal);

                _hwnd = new IntPtr(0);
                _taskbar = null;
            }
        }
    }
}
