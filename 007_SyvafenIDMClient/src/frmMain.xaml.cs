/*
 * Main window of the client. The constructor stores itself in the static MainForm, builds the
 * navigation tree from Business.Common.CreateNavigationMenu and shows the ucInfo start panel. When
 * either KZR feature is licensed and an idm_ais row uses RUIAN, it also offers a RUIAN database
 * update dialog. Selecting a tree item initializes it and swaps its UserControl into contentMain,
 * except items of type Fenix1SauUlohaExe, which are shown only on the mouse-up click. The buttons
 * quit after confirmation, rebuild the menu, or open the CHM help file, which F1 also opens.
 */
using System;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Input;
using System.Windows.Controls;
using Syvafen.IDM.Connector;
using Syvafen.Core.TraceAction;
using Syvafen.Core.Data;
using System.Windows.Markup;
using System.Reflection;
using System.IO;
using Syvafen.IDM.Client.Business;
using Syvafen.Core.License;
using Syvafen.KZR.Business;
using Syvafen.KZR.Data;
using System.Data.OleDb;

namespace Syvafen.IDM.Client
{
    public partial class frmMain : Window
    {
        #region Properties
        /// <summary>
        /// Items bound to tvNavigation; replaced on every menu rebuild.
        /// </summary>
        List<TreeNavigationItem> _navList;
        public static bool ShowAllLogStrukture = false;
        public static bool ShowAllFyzStrukture = false;
        #endregion

        #region Constructors
        /// <summary>
        /// Set by CreateNavigationMenu through ref and passed to every ucInfo created here.
        /// </summary>
        private bool zobrazitNabidkuFenixII = false;
        #endregion

        /// <summary>
        /// Set in the constructor before InitializeComponent, so it refers to the most recently
        /// created frmMain.
        /// </summary>
        public static System.Windows.Window MainForm;

        public frmMain()
        {
            MainForm = this;
            InitializeComponent();

            // The ProductVersion of the executing assembly goes into the title.
            System.Diagnostics.FileVersionInfo fvi = System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly().Location);
            if (LicenseHolder.IsFeatureLicensed(LicensedFeature.KZR_Připojení) && !LicenseHolder.IsFeatureLicensed(LicensedFeature.KZR_Použití))
            {
                this.Title = "Helios Administrace ver. " + fvi.ProductVersion;
            }
            else
            {
                this.Title = "Helios Administrace ver. " + fvi.ProductVersion;
            }

            // The menu is built first, so zobrazitNabidkuFenixII is set before nactiInfoOAplikaci
            // builds its ucInfo.
            nactiNavigacniMenu();

            // v úvodní obrazovce zobrazit název aplikace a příponu v závislosti na verzi (množstevní role vs FenixII)
            nactiInfoOAplikaci();

            if (LicenseHolder.IsFeatureLicensed(LicensedFeature.KZR_Připojení) || LicenseHolder.IsFeatureLicensed(LicensedFeature.KZR_Použití))
            {
                // ověří a případně provede aktualizaci číselníků
                DataConnector conn = DataConnector.GetInstance(SQLConfig.enUloziste.IdmDatabaze);
                OleDbCommand cm = conn.GetNewCommand();
                // A non-zero count of rows flagged to use RUIAN triggers the update check; zero
                // skips it.
                cm.CommandText = "select count(*) from idm_ais where je_pouzivat_lu_ruian = 1";
                if (conn.GetScalar(cm) != 0)
                    DoUpdateRuianIfNeeded();
            }
        }
        private void DoUpdateRuianIfNeeded()
        {
            if (RuianAutoUpdateDatabase.IsUpdateNeeded())
            {
                // Modal, so the constructor, and with it App.OnStartup, waits until the dialog
                // closes.
                frmRuianAutoUpdate frm = new frmRuianAutoUpdate();
                frm.ShowDialog();
            }
        }
        /// <summary>
        /// V úvodní obrazovce zobrazit název aplikace a příponu v závislosti na verzi (množstevní role vs FenixII)
        /// </summary>
        private void nactiInfoOAplikaci()
        {
            zmenZobrazenyUserControl(new Syvafen.IDM.Client.UserControls.ucInfo(zobrazitNabidkuFenixII));
        }

        /// <summary>
        /// Prepare the navigation menu.
        /// </summary>
        /// 
        public void nactiNavigacniMenu()
        {
            // Rebuilding also resets the content panel to a fresh ucInfo, which drops whatever
            // control was shown.
            _navList = Business.Common.CreateNavigationMenu(ref zobrazitNabidkuFenixII);

            tvNavigation.ItemsSource = _navList;

            contentMain.Children.Clear();
            contentMain.Children.Add(new Syvafen.IDM.Client.UserControls.ucInfo(zobrazitNabidkuFenixII));
        }

        /// <summary>
        /// Replaces the content of the main panel with a new user control.
        /// </summary>
        /// <param name="usc">The new window.</param>
        private void zmenZobrazenyUserControl(UserControl usc)
        {
            this.Cursor = Cursors.Wait;

            // Does nothing for null or for the control already displayed, e.g. after selecting the
            // same item again; the panel is hidden during the swap and shown again afterwards.
            if (!contentMain.Children.Contains(usc) && usc != null)
            {
                contentMain.Visibility = Visibility.Hidden;
                contentMain.Children.Clear();
                contentMain.Children.Add(usc);
                contentMain.Visibility = Visibility.Visible;
            }

            this.Cursor = Cursors.Arrow;
        }

        private void ZobrazitKontrolku(bool exeSoubor)
        {
            bool bylKliknutoNaFenix1UlohuBezExe = false;
            TreeNavigationItem selectedTreeItem = (TreeNavigationItem)tvNavigation.SelectedItem;

            // With non-short-circuit | and &, the control is shown when the item is a
            // Fenix1SauUloha or when exeSoubor is true.
            bylKliknutoNaFenix1UlohuBezExe = (selectedTreeItem.TypPolozky == enTypPolozkyMenu.Fenix1SauUloha | exeSoubor);

            if (selectedTreeItem != null & bylKliknutoNaFenix1UlohuBezExe)
            {
                this.Cursor = Cursors.Wait;
                // Inicializuj prepares the item's UserControl before it is read and displayed.
                selectedTreeItem.Inicializuj();
                zmenZobrazenyUserControl(selectedTreeItem.UserControl);
                this.Cursor = Cursors.Arrow;
            }
        }

        /// <summary>
        /// On mouse-up, Fenix1SauUloha items are cleared and shown again, and exe items are shown
        /// for the first time. Other items keep what the selection handler already showed.
        /// </summary>
        private void treeViewItem_MouseLeftButtonUp(object sender, MouseButtonEventArgs e)
        {
            TreeNavigationItem selectedTreeItem = (TreeNavigationItem)tvNavigation.SelectedItem;

            // vyčistit formulář
            if (selectedTreeItem.TypPolozky == enTypPolozkyMenu.Fenix1SauUloha || selectedTreeItem.TypPolozky == enTypPolozkyMenu.Fenix1SauUlohaExe)
                contentMain.Children.Clear();

            // Passing true lets ZobrazitKontrolku show the exe items that OnTreeNodeSelected
            // skipped.
            bool bylKliknutoNaFenix1UlohuSExe = selectedTreeItem.TypPolozky == enTypPolozkyMenu.Fenix1SauUlohaExe;

            ZobrazitKontrolku(bylKliknutoNaFenix1UlohuSExe);
            // Reset after each click; OnTreeNodeSelected sets it to true on each selection change.
            _eventOnTreeNodeSelected = false;
            e.Handled = true;
        }

        public static bool _eventOnTreeNodeSelected = false;
        private void OnTreeNodeSelected(object sender, RoutedEventArgs e)
        {
            TreeNavigationItem selectedTreeItem = (TreeNavigationItem)tvNavigation.SelectedItem;

            // vyčistit formulář
            if (selectedTreeItem != null && (selectedTreeItem.TypPolozky == enTypPolozkyMenu.Fenix1SauUloha || selectedTreeItem.TypPolozky == enTypPolozkyMenu.Fenix1SauUlohaExe))
                contentMain.Children.Clear();

            _eventOnTreeNodeSelected = true;
            if (selectedTreeItem != null && selectedTreeItem.TypPolozky == enTypPolozkyMenu.Fenix1SauUlohaExe)
            {
                return; // exe o spuštění se nyní započte až v tree.Click
            }
            else if (selectedTreeItem != null && selectedTreeItem.TypPolozky != enTypPolozkyMenu.Fenix1SauUlohaExe)
            {
                this.Cursor = Cursors.Wait;
                selectedTreeItem.Inicializuj();
                zmenZobrazenyUserControl(selectedTreeItem.UserControl);
                this.Cursor = Cursors.Arrow;
            }
        }

        private void tvNavigation_LostFocus(object sender, RoutedEventArgs e)
        {
        }

        #region Event Handlers
        private void btnUkoncitAplikaci_Click(object sender, RoutedEventArgs e)
        {
            if (MessageBox.Show("Opravdu chcete ukončit aplikaci ?", "Ukončení aplikace", MessageBoxButton.YesNo, 
                MessageBoxImage.Question, MessageBoxResult.No) == MessageBoxResult.Yes)
            {
                // Shutdown raises App.OnExit, which deletes the per-user config copy.
                Application.Current.Shutdown();
            }
        }

        private void btnObnovitMenu_Click(object sender, RoutedEventArgs e)
        {
            nactiNavigacniMenu();
        }

        private void btnNapoveda_Click(object sender, RoutedEventArgs e)
        {
            // v adresáři bin aplikace musí být umístěn soubor s nápovědou
            String helpFileName = System.IO.Path.Combine(Environment.CurrentDirectory, "helios-idm.chm");

            if (!System.IO.File.Exists(helpFileName))
            {
                string appLoc = System.Reflection.Assembly.GetExecutingAssembly().Location;
                String[] app = System.Reflection.Assembly.GetExecutingAssembly().GetName().ToString().Split(new Char[] { ',' }, StringSplitOptions.RemoveEmptyEntries);
                // The folder is taken as the part of the assembly path before the assembly's
                // simple name, e.g. "C:\App\Syvafen.IDM.Client.exe" gives "C:\App\".
                int poziceNazvu = appLoc.IndexOf(app[0]);
                if (poziceNazvu != -1)
                    helpFileName = System.IO.Path.Combine(appLoc.Substring(0, poziceNazvu), "helios-idm.chm");
            }

            if (!System.IO.File.Exists(helpFileName))
            {
                // Not caught here, so App's dispatcher handler shows it as an error box.
                throw new System.IO.FileNotFoundException("Nelze nalézt soubor s nápovědou \"helios-idm.chm\" ve složce s aplikací.");
            }
            // With a null parent, Help.ShowHelp opens the CHM file.
            System.Windows.Forms.Help.ShowHelp(null, helpFileName);
        }

        private void Window_KeyDown(object sender, KeyEventArgs e)
        {
            // otevření nápovědy pro celou aplikaci po stisku klávesy F1
            if (e.Key == Key.F1)
            {
                // Null sender and null args are fine, because the handler uses neither.
                this.btnNapoveda_Click(null, null);
            }
        }
        #endregion

    }
}
