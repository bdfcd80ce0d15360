/*
 * Runs a RUIAN data load on a BackgroundWorker and shows its progress in this window. The start
 * button creates a notification processor and a converter, hooks their progress events to two
 * progress bars, then starts the worker. The worker first copies the directory path and checkbox
 * values from the UI thread. If an Ais was given, it can download files. It then processes the
 * state file and each municipality file from the directory, and checks for cancellation between
 * files. The completion handler resets the progress display and reports whether the run was
 * cancelled, and the window cannot close while the worker is busy.
 */
using System;
using System.Windows;
using Syvafen.IDM.Business;
using System.IO;
using System.ComponentModel;
using Syvafen.Core.Data;
using Syvafen.Core;
using System.Linq;
using System.Windows.Input;
using Syvafen.KZR.Business;

namespace Syvafen.IDM.Client
{
   /// <summary>
   /// Interaction logic for frmRuianPlneni.xaml
   /// </summary>
   public partial class frmRuianPlneni : Window
   {

      /// <summary>
      /// Optional. When it is null (parameterless constructor), initialize locks the download
      /// options and the worker skips its download branch.
      /// </summary>
      private Ais _ais;

      /// <summary>
      /// Collapsed window height. zpristupnit uses the same value as a literal when it re-enables
      /// the inputs, and a taller height while work runs.
      /// </summary>
      const int cnstVyska = 306;

      /// <summary>
      /// Supplies the initial RUIAN directory; ulozKonfiguraci writes an edited path back to it.
      /// </summary>
      private ApplicationConfig _config = new ApplicationConfig();
      /// <summary>
      /// Replaced on every start click; the worker reads whichever instance the latest click stored
      /// here.
      /// </summary>
      private KZR.ISZR.VFR.Konverze _konvert;
      /// <summary>
      /// Also replaced per start click; the stop button calls its download cancel, so it must exist
      /// before stopping.
      /// </summary>
      private KZR.ISZR.ZpracovaniNotifikaci _zprac;

      /// <summary>
      /// Null until the first start; Window_Closing checks it before reading IsBusy.
      /// </summary>
      BackgroundWorker _bckWorker;

      #region "konstruktor a inicializace"

      public frmRuianPlneni()
      {
         InitializeComponent();
         initialize();
      }

      public frmRuianPlneni(Ais ais)
      {
         _ais = ais;

         InitializeComponent();
         initialize();
      }

      /// <summary>
      /// Shared by both constructors and must run after InitializeComponent because it sets control
      /// properties.
      /// </summary>
      private void initialize()
      {
         Height = cnstVyska;
         txtAdresar.Text = _config.AdresarSouboruRUIAN;
         // Shows the date returned by RnSoubor.GetLastDatumSouboru in the current culture's short
         // date format.
         lblDatDatumAktualnostiLU.Content = RnSoubor.GetLastDatumSouboru().ToShortDateString();
         // Without an Ais there is no code to download for, so both download checkboxes are
         // unchecked and disabled and the worker reads them as false.
         if (_ais == null)
         {
            chkStahnoutKompletniData.IsEnabled = false;
            chkStahnoutKompletniData.IsChecked = false;
            chkStahnoutZmenovaData.IsEnabled = false;
            chkStahnoutZmenovaData.IsChecked = false;
         }
      }

      #endregion

      #region "Akce formu"

      private void txtAdresar_MouseDoubleClick(object sender, MouseButtonEventArgs e)
      {
      }

      /// <summary>
      /// Writes the configuration only when the directory text differs from the stored value, so
      /// unchanged input causes no save.
      /// </summary>
      private void ulozKonfiguraci()
      {
         if (_config.AdresarSouboruRUIAN != txtAdresar.Text)
         {
            _config.AdresarSouboruRUIAN = txtAdresar.Text;
            _config.Ulozit();
         }
      }


      /// <summary>
      /// Called from the worker thread as well as the UI thread, so every control change goes
      /// through Dispatcher.Invoke. Passing false disables the inputs, enables the stop button and
      /// enlarges the window to show the progress area; passing true reverses this.
      /// </summary>
      private void zpristupnit(bool zpristupnit)
      {
         Dispatcher.Invoke(new System.Action(() =>
         {
            btnNastavitObceProPlneniParcel.IsEnabled = zpristupnit;
            btnSpusit.IsEnabled = zpristupnit;
            txtAdresar.IsEnabled = zpristupnit;
            chkPlneniOdZacatku.IsEnabled = zpristupnit;
            chkPouzeStatniSoubor.IsEnabled = zpristupnit;
            btnStornoPlneni.IsEnabled = !zpristupnit;
            if (zpristupnit)
            {
               Height = 306;
            }
            else
            {
               Height = 416;
               // The caption is reset here because the stop handler replaces it with a waiting
               // text.
               btnStornoPlneni.Content = "Přerušit plnění";
            }
         }));
      }

      private void Window_Unloaded(object sender, RoutedEventArgs e)
      {
      }

      #endregion

      /// <summary>
      /// Cancelling the close while the worker runs keeps alive the controls that the worker still
      /// reads and updates.
      /// </summary>
      private void Window_Closing(object sender, System.ComponentModel.CancelEventArgs e)
      {
         if (_bckWorker != null)
         {
            if (_bckWorker.IsBusy)
            {
               e.Cancel = true;
            }
         };
      }

      /// <summary>
      /// The handlers are attached before RunWorkerAsync, so progress from the first call reaches
      /// the UI. This catch only sees setup errors, because errors during the work are caught
      /// inside DoWork.
      /// </summary>
      private void btnSpusit_Click(object sender, RoutedEventArgs e)
      {
         try
         {
            _zprac = new KZR.ISZR.ZpracovaniNotifikaci();
            _zprac.ProgressEvent += NotifyZpracovani;
            _konvert = new KZR.ISZR.VFR.Konverze();
            _konvert.NotifyDetailniEvent += NotifyZpracovaniDetail;

            _bckWorker = new BackgroundWorker();
            _bckWorker.WorkerSupportsCancellation = true;
            _bckWorker.WorkerReportsProgress = true;
            _bckWorker.DoWork += new DoWorkEventHandler(_bckWorker_DoWork);
            _bckWorker.RunWorkerCompleted += new RunWorkerCompletedEventHandler(_bckWorker_RunWorkerCompleted);
            _bckWorker.RunWorkerAsync();
         }
         catch (Exception ex)
         {
            msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
         }
      }

      /// <summary>
      /// Requests cancellation in two ways: the worker flag, which is checked before each
      /// municipality file, and the processor's own download cancel. Disabling the button stops it
      /// from being pressed twice.
      /// </summary>
      private void btnStornoPlneni_Click(object sender, RoutedEventArgs e)
      {
         btnStornoPlneni.IsEnabled = false;
         btnStornoPlneni.Content = "... čekejte ...";
         _bckWorker.CancelAsync();
         _zprac.StahniSouboryRuianDoCancel();
      }

      /// <summary>
      /// Runs on a worker thread, so the inputs are locked for the whole run and restored in
      /// finally.
      /// </summary>
      private void _bckWorker_DoWork(object sender, DoWorkEventArgs e)
      {
         zpristupnit(false);

         TraceLog log = new TraceLog();
         try
         {
            string adresar = "";
            bool stahnoutPlniciSoubory = false,
                 stahnoutUpdatovaciSoubory = false,
                 stahnouVolebniOkrsky = false,
                 plneniOdZacatku = false,
                 pouzeStatniSoubor = false;
            // Controls can only be read on the UI thread, so each value is copied into a local
            // through a blocking Dispatcher.Invoke. Changes to the UI after this point do not
            // affect the run.
            txtAdresar.Dispatcher.Invoke(new System.Action(() => { adresar = txtAdresar.Text; }));
            chkStahnoutKompletniData.Dispatcher.Invoke(new System.Action(() => { stahnoutPlniciSoubory = chkStahnoutKompletniData.IsChecked.Value; }));
            chkStahnoutZmenovaData.Dispatcher.Invoke(new System.Action(() => { stahnoutUpdatovaciSoubory = chkStahnoutZmenovaData.IsChecked.Value; }));
            chkStahnoutZmenovaData.Dispatcher.Invoke(new System.Action(() => { stahnouVolebniOkrsky = chkVolebniOkrsky.IsChecked.Value; }));
            chkPlneniOdZacatku.Dispatcher.Invoke(new System.Action(() => { plneniOdZacatku = chkPlneniOdZacatku.IsChecked.Value; }));
            chkPouzeStatniSoubor.Dispatcher.Invoke(new System.Action(() => { pouzeStatniSoubor = chkPouzeStatniSoubor.IsChecked.Value; }));

            log.TraceAction("Parameters for Zpracovani souboru registru RUIAN", "frmRuianPlneni.bcWorker_DoWork");
            log.TraceAction($"Adresar: {adresar}", "frmRuianPlneni.bcWorker_DoWork");
            log.TraceAction($"StahnoutKompletniData: {stahnoutPlniciSoubory}", "frmRuianPlneni.bcWorker_DoWork");
            log.TraceAction($"StahnoutZmenovaData: {stahnoutUpdatovaciSoubory}", "frmRuianPlneni.bcWorker_DoWork");
            log.TraceAction($"StahnoutVolebniOkrsky: {stahnouVolebniOkrsky}", "frmRuianPlneni.bcWorker_DoWork");
            log.TraceAction($"PlneniOdZacatku: {plneniOdZacatku}", "frmRuianPlneni.bcWorker_DoWork");
            log.TraceAction($"PouzeStatniSoubor: {pouzeStatniSoubor}", "frmRuianPlneni.bcWorker_DoWork");

            // Complete files (true) and change files (false) are requested separately, each with
            // the electoral-district flag. StahniSouboryRuian then runs if any of the three
            // options is on.
            if (_ais != null)
            {
               if (stahnoutPlniciSoubory)
               {
                  _zprac.NactiSouboryRuian(_ais.KodAis, true, stahnouVolebniOkrsky);
               };
               if (stahnoutUpdatovaciSoubory)
               {
                  _zprac.NactiSouboryRuian(_ais.KodAis, false, stahnouVolebniOkrsky);
               }
               // Pokud pokazde zadnou z techto voleb clovek zadal, tak navazane procedury nemazou soubory po dokonceni zapisu..
               if (stahnoutPlniciSoubory | stahnoutUpdatovaciSoubory | stahnouVolebniOkrsky)
               {
                  _zprac.StahniSouboryRuian(_ais.KodAis);
               }
            };

            // Everything below reads its files from this directory, whether or not anything was
            // downloaded.
            DirectoryInfo di = new DirectoryInfo(adresar);

            // The state file is processed only for a load from the start, where the second
            // argument to ZpracujSoubor becomes false. If no state file is found, this step is
            // skipped without a message.
            if (plneniOdZacatku)
            {
               // Nejdriv se zpracovava stat - je uvazovano, ze je samostatny
               FileInfo fiStat = _konvert.DejSouborStatu(di);
               if (fiStat != null)
               {
                  _konvert.ZpracujSoubor(fiStat, !plneniOdZacatku, true);
               }
            };

            // With the state-file-only option checked, no municipality files are processed.
            if (!pouzeStatniSoubor)
            {
               // Pak se zpracovavaji jednotlive obce
               FileInfo[] nalezeneSoubory = _konvert.DejSouboryObci(di);
               int poradi = 0;
               foreach (FileInfo fi in nalezeneSoubory)
               {
                  // Cancellation is checked only before each file, so the file already in progress
                  // always finishes. Setting e.Cancel makes RunWorkerCompleted see Cancelled.
                  if (_bckWorker.CancellationPending)
                  {
                     e.Cancel = true;
                     _konvert.ZapisLogRUIAN("Zpracování bylo přerušeno uživatelem.");
                     break;
                  };
                  poradi++;

                  // For file 3 of 8, the overall bar shows 3 of 8 and the label ends with 37.50%.
                  // The decimal cast avoids integer division, which would give 0 for every file
                  // except the last.
                  NotifyZpracovani(poradi,
                                   nalezeneSoubory.Count(),
                                   $"Zpracovávaný soubor: {fi.Name} ({poradi}/{nalezeneSoubory.Count()}) - {Math.Round((poradi / (decimal)nalezeneSoubory.Count()) * 100, 2)}%");
                  _konvert.ZpracujSoubor(fi, !plneniOdZacatku, true);
               }
            }
         }
         catch (Exception ex)
         {
            // The error is logged, then shown on the UI thread because a message box cannot be
            // opened from the worker thread.
            log.TraceException(ex, "frmRuianPlneni.bcWorker_DoWork");
            Dispatcher.Invoke(new System.Action(() =>
            {
               msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba zpracování dat");
            }));
         }
         finally
         {
            // Re-enables the inputs after success, error or cancellation alike.
            zpristupnit(true);
         };
      }

      /// <summary>
      /// Resets both progress bars and labels, then picks its message from e.Cancelled, which the
      /// loop sets when it stops early.
      /// </summary>
      private void _bckWorker_RunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
      {
         Dispatcher.Invoke(new System.Action(() =>
         {
            zpristupnit(true);
            Height = 306;
            lblCelkovy.Content = "";
            prgCelkovy.Value = 0;
            lblDetail.Content = "";
            prgDetail.Value = 0;
         }));

         if (e.Cancelled)
         {
            MessageBox.Show("Zpracování bylo přerušeno uživatelem.", "Plnění dat RUIAN", MessageBoxButton.OK, MessageBoxImage.Exclamation);
         }
         else
         {
            MessageBox.Show("Zpracování bylo úspěšně dokončeno.", "Plnění dat RUIAN", MessageBoxButton.OK, MessageBoxImage.Information);
         }
      }

      /// <summary>
      /// Drives the overall bar. It is fed by the processor's ProgressEvent and directly by the
      /// per-file loop, so the most recent caller's values are shown.
      /// </summary>
      private void NotifyZpracovani(int Poradi, int Celkem, string Napis)
      {
         Dispatcher.Invoke(new System.Action(() =>
         {
            prgCelkovy.Value = Poradi;
            prgCelkovy.Maximum = Celkem;
            lblCelkovy.Content = Napis;
         }));
      }

      /// <summary>
      /// Drives the detail bar from the converter's detail events, reported while a single file is
      /// being processed.
      /// </summary>
      private void NotifyZpracovaniDetail(int Poradi, int Celkem, string Napis)
      {
         Dispatcher.Invoke(new System.Action(() =>
         {
            prgDetail.Value = Poradi;
            prgDetail.Maximum = Celkem;
            lblDetail.Content = Napis;
         }));
      }

      /// <summary>
      /// Modal: the load window waits until the municipality selection window closes.
      /// </summary>
      private void btnNastavitObceProPlneniParcel_Click(object sender, RoutedEventArgs e)
      {
         frmRuianVyberObci frmRuianVyberObci = new frmRuianVyberObci();
         frmRuianVyberObci.ShowDialog();
      }

      /// <summary>
      /// The null checks guard against this handler running before those controls exist, which can
      /// happen while the XAML is still loading.
      /// </summary>
      private void chkNaplnit_Checked(object sender, RoutedEventArgs e)
      {
         if (chkPouzeStatniSoubor != null)
         {
            chkPouzeStatniSoubor.IsEnabled = true;
         }
         if (chkPlneniOdZacatku != null)
         {
            chkPlneniOdZacatku.IsEnabled = true;
         };
      }

      /// <summary>
      /// Unchecking locks both load-scope options; the worker still reads their current checked
      /// values.
      /// </summary>
      private void chkNaplnit_Unchecked(object sender, RoutedEventArgs e)
      {
         chkPouzeStatniSoubor.IsEnabled = false;
         chkPlneniOdZacatku.IsEnabled = false;

      }
   }
}
