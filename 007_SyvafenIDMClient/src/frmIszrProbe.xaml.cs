/*
 * Queries ISZR service status for an agenda and activity on a background worker and lists each
 * returned registry status. The OK button locks the form and starts the worker. The worker reads
 * the text boxes and writes the status label through Dispatcher.Invoke. It authenticates the
 * active session's employee for the AIS given to the constructor, either through Active Directory
 * or by login and password. It then asks for the status with the resulting token. Completion shows
 * any exception message in red and unlocks the form.
 */
using Syvafen.Core.Data;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.UserControls;
using Syvafen.IDM.Connector;
using System.ComponentModel;
using System.Net.NetworkInformation;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Media;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Interaction logic for frmIszrProbe.xaml
    /// </summary>
    public partial class frmIszrProbe : Window
    {

        /// <summary>
        /// Supplied by the caller; its KodAis is passed to whichever authentication call runs, so
        /// the token is issued for this AIS.
        /// </summary>
        private Ais _ais;

        /// <summary>
        /// One worker reused for every OK click; its handlers are attached once in the constructor,
        /// so repeated runs do not stack handlers.
        /// </summary>
        private BackgroundWorker _bckWorker = new BackgroundWorker();


        /// <summary>
        /// Konstruktor.
        /// </summary>
        public frmIszrProbe(Ais ais)
        {
            InitializeComponent();
            _ais = ais;

            // With cancellation off, a started query always runs until DoWork returns or throws.
            _bckWorker.WorkerSupportsCancellation = false;
            _bckWorker.WorkerReportsProgress = true;
            _bckWorker.DoWork += _bckWorker_DoWork;
            _bckWorker.RunWorkerCompleted += _bckWorker_RunWorkerCompleted;
        }

        private void btnCancel_Click(object sender, RoutedEventArgs e)
        {
            this.Close();
        }

        private void btnOK_Click(object sender, RoutedEventArgs e)
        {
            // Disabling OK before starting keeps a second click from calling RunWorkerAsync on a
            // busy worker, which would throw.
            enableForm(false);
            _bckWorker.RunWorkerAsync();
        }

        /// <summary>
        /// Locks or unlocks both buttons and both inputs together; false before a run, true from
        /// RunWorkerCompleted whatever the outcome.
        /// </summary>
        private void enableForm(bool enable)
        {
            btnOK.IsEnabled = enable;
            btnCancel.IsEnabled = enable;
            txtAgenda.IsEnabled = enable;
            txtCinnost.IsEnabled = enable;
        }

        /// <summary>
        /// Runs on a worker thread, so every control access goes through Dispatcher.Invoke, which
        /// blocks until the UI thread has run the delegate.
        /// </summary>
        private void _bckWorker_DoWork(object sender, DoWorkEventArgs e)
        {
            string agenda = string.Empty;
            string cinnost = string.Empty;

            this.Dispatcher.Invoke(() => { lblStatus.Content = "... Probíhá zpracování. Čekejte ..."; });

            // Because Invoke is synchronous, agenda and cinnost already hold the text box values
            // when authentication starts.
            this.Dispatcher.Invoke(() =>
            {
                agenda = txtAgenda.Text;
                cinnost = txtCinnost.Text;
            });


            AuthService auth = new AuthService();
            PrihlasovaciToken prihlasovaciToken = null;
            // The session's login mode picks the call: domain plus AD login when signed in through
            // the domain, otherwise the employee's login and password; both pass the same AIS
            // code.
            if (Core.Data.Instance.ActiveSession.PrihlasenDomenove)
            {
                //particka u AD
                prihlasovaciToken = auth.AutentizacePodleActiveDir( Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.ADUzivatel.Domena,
                                                                    Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.ADUzivatel.Login,
                                                                    _ais.KodAis);
            }
            else
            {
                //klasicke konto - Login a heslo
                prihlasovaciToken = auth.AutentizacePodleJmenaHesla( Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.Login,
                                                                     Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.Heslo,
                                                                     _ais.KodAis);
            }

            // Exceptions from this call or from authentication are not caught here;
            // BackgroundWorker hands them to RunWorkerCompleted as e.Error.
            ISZRStatus iszrstatus = auth.DejStavSluzebISZR(prihlasovaciToken, agenda, cinnost);

            this.Dispatcher.Invoke(() =>
            {
                // Three outcomes: a failed query shows PopisStavu in red, success with no
                // RegStatus entries shows a fuchsia notice, success with entries shows a
                // confirmation in a brush parsed from a hex string.
                if (iszrstatus.StavOK)
                {
                    if (iszrstatus.RegStatus.Count == 0)
                    {
                        TextBlock tbError = new TextBlock();
                        tbError.Foreground = Brushes.Fuchsia;
                        tbError.TextWrapping = TextWrapping.Wrap;
                        tbError.Text = "Dotaz na stav provozu služeb ISZR byl úspěšně dokončen, avšak systém ISZR nevrátil žádná data.";
                        lblStatus.Content = tbError;
                        return;
                    }
                    else
                    {
                        TextBlock tbError = new TextBlock();
                        var converter = new BrushConverter();
                        tbError.Foreground = converter.ConvertFromString("#FF00DE00") as SolidColorBrush;
                        tbError.TextWrapping = TextWrapping.Wrap;
                        tbError.Text = "Dotaz na stav provozu služeb ISZR byl úspěšně dokončen";
                        lblStatus.Content = tbError;
                    }
                }
                else
                {
                    TextBlock tbError = new TextBlock();
                    tbError.Foreground = Brushes.Red;
                    tbError.TextWrapping = TextWrapping.Wrap;
                    tbError.Text = iszrstatus.PopisStavu;
                    lblStatus.Content = tbError;
                    return;
                }
            });

            // Clears earlier results first, then adds one ucIszrProbe control per RegStatus entry
            // in the order returned.
            this.Dispatcher.Invoke(() =>
            {
                stackPanel.Children.Clear();
                foreach (RegStatus regStatus in iszrstatus.RegStatus)
                {
                    ucIszrProbe ucinfo = new ucIszrProbe(regStatus);
                    stackPanel.Children.Add(ucinfo);
                }
            });
        }

        /// <summary>
        /// Raised on the UI thread that started the worker, so controls are set directly; an error
        /// message replaces the status text.
        /// </summary>
        private void _bckWorker_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
            if (e.Error != null)
            {
                TextBlock tbError = new TextBlock();
                tbError.Foreground = Brushes.Red;
                tbError.TextWrapping = TextWrapping.Wrap;
                tbError.Text = e.Error.Message;
                lblStatus.Content = tbError;
            }
            enableForm(true);
        }
    }
}
