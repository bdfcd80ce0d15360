/*
 * Launcher main window that shows one menu entry per module in
 * Globals.Instance.ModulyPrihlasenehoUzivatele, so that list must already be filled when the
 * window is built. Each chosen module opens in its own tab, hosted through a WindowsFormsHost. The
 * saved size and position are restored at initialisation and kept within the work area. Selecting
 * a tab scrolls its header into view, and closing is handed to Globals.closingDevice.
 */
using Syvafen.Fenix.SpolecneKlient.Licensing;
using static Syvafen.Fenix.SpolecneKlient.SpojeniDb;
using Syvafen.Fenix.SpolecnySpoustec.DbContexts;
using Syvafen.Fenix.SpolecnySpoustec.Models;
using Syvafen.Fenix.SpolecnySpoustec.Models.Modules;
using Syvafen.Fenix.SpolecnySpoustec.Models.Modules.SQLFunctions;
using Syvafen.Fenix.SpolecnySpoustec.Models.Shared;
using Microsoft.EntityFrameworkCore;
using System;
using System.IO.Compression;
using System.Runtime.ExceptionServices;
using System.Windows;
using System.Windows.Automation;
using System.Windows.Controls;
using System.Windows.Media;
using System.Windows.Threading;
using Syvafen.Fenix.SpolecnySpoustec.Models.Installation;
using Syvafen.Fenix.SpolecneKlient.Routines;

namespace Syvafen.Fenix.SpolecnySpoustec
{
    public partial class MainWindow : Window
    {
        public MainWindow()
        {
            // Subscribed before InitializeComponent because loading the XAML raises Initialized,
            // which would otherwise be missed.
            this.Initialized += (s, e) => { MainWindow_Initialized(s, e); };
            this.Closed += (s, e) => { MainWindow_Closed(s, e); };
            InitializeComponent();
            icModuly.ItemsSource = ModuleMenu();
            // The info channel is loaded asynchronously once the window has loaded, so the module
            // menu is usable in the meantime.
            Loaded += async (s, e) => icInfokanal.ItemsSource = await InfokanalItemCollection.BuildInfokanalItemCollectionAsync();
        }

        /// <summary>
        /// One menu item per module of the signed-in user (filled by DbConnect); each opens its module in a new tab.
        /// </summary>
        private ModuleMenuCollection ModuleMenu()
        {
            var menu = new ModuleMenuCollection();
            foreach (var modul in Globals.Instance.ModulyPrihlasenehoUzivatele)
            {
                var item = new ModuleMenuItem { ModulShort = modul.Prefixplikace, ModulName = modul.NazevAplikace };
                // GetExeFilePath returns the executable path and, through the out parameter, the
                // module's subsystem.
                item.FilePath = menu.GetExeFilePath(item.ModulShort, out string subsystem);
                item.Subsystem = subsystem;
                // The foreach variable is new for each pass, so every command captures its own
                // item.
                item.CmdOpen = new CommandHandler(() => OpenModule(item), true);
                menu.Add(item);
            }
            return menu;
        }

        private async void OpenModule(ModuleMenuItem item)
        {
            try
            {
                // Passes the tab control's current size and the session file path set by
                // DbConnect.
                var modul = new UniversalModul(item.ModulShort, item.FilePath, item.ModulName, tabControlModuly.ActualHeight, tabControlModuly.ActualWidth, Globals.Instance.PathFenixConnectionFile, true);
                // A failed start returns without adding a tab; exceptions from creating or
                // starting the module are shown in a message box.
                if (!await modul.SpustitAplikaciAsync())
                    return;
                var grid = new Grid();
                // Each size change of the tab's grid is passed on, so the hosted module follows
                // the tab's size.
                grid.SizeChanged += (s, e) => modul.ZmenitVelikostAplikace(e.NewSize.Height, e.NewSize.Width);
                grid.Children.Add(modul.WindowsFormsHost);
                // Items.Add returns the new index, which is selected so the new tab is shown at
                // once.
                tabControlModuly.SelectedIndex = tabControlModuly.Items.Add(new TabItem { Header = item.ModulName, Content = grid });
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        private void MainWindow_Closed(object sender, EventArgs e)
        {
        }

        private void MainWindow_Initialized(object sender, EventArgs e)
        {
            var windowSettings = Settings.getCurrentUserSpoustecLayoutValue();
            if (windowSettings.Maximized)
                this.WindowState = WindowState.Maximized;
            else
            {
                this.Left = getWindowCurrentPosition(windowSettings, OrientationType.Horizontal);
                this.Top = getWindowCurrentPosition(windowSettings, OrientationType.Vertical);
                // Width and height are capped at the work area: a saved width of 2500 on a
                // 1920-wide work area becomes 1920.
                this.Width = windowSettings.Width >= SystemParameters.WorkArea.Width ? SystemParameters.WorkArea.Width : windowSettings.Width;
                this.Height = windowSettings.Height >= SystemParameters.WorkArea.Height ? SystemParameters.WorkArea.Height : windowSettings.Height;
            }
        }

        private double getWindowCurrentPosition(Settings.WindowSettings windowSettings, OrientationType orientationType)
        {
            double lastPosition;
            double defLeft;
            double maxWindowPosAxisSize;

            if (orientationType == OrientationType.Horizontal)
            {
                maxWindowPosAxisSize = SystemParameters.WorkArea.Width;
                lastPosition = windowSettings.Left;
                defLeft = Settings.GetDefaultMainWindowSettings().Left;
            }
            else
            {
                maxWindowPosAxisSize = SystemParameters.WorkArea.Height;
                lastPosition = windowSettings.Top;
                defLeft = Settings.GetDefaultMainWindowSettings().Top;
            }

            // Falls back to the default when the saved position is at or beyond 90% of the work
            // area, or horizontally at or below -10% of its width, or vertically below 0. On a
            // 1920-wide area, Left 1800 (at least 1728) and -200 (at most -192) give the default,
            // while -100 is kept.
            double currentPos = lastPosition >= maxWindowPosAxisSize * 0.9 ? defLeft : lastPosition;

            if (orientationType == OrientationType.Horizontal)
                currentPos = currentPos <= (-maxWindowPosAxisSize * 0.1) ? defLeft : currentPos;
            else
                currentPos = currentPos < 0 ? defLeft : currentPos;
            return currentPos;
        }

        private void TabControl_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            var tabControl = sender as TabControl;

            ScrollViewer? tabItemScrollViewer = tabControl.Template.FindName("TabItemScrollViewer",
                                                                             tabControl) as ScrollViewer;

            StackPanel? headerPanel = tabControl.Template.FindName("HeaderPanel",
                                                                  tabControl) as StackPanel;

            // The header for tab n is taken as child n-1 of HeaderPanel, so selecting index 0
            // never scrolls; otherwise the header's X offset is scrolled to the left edge of the
            // ScrollViewer.
            if ((tabControl != null) && (tabControl.SelectedIndex > 0))
            {
                Visual tabItem = headerPanel?.Children[tabControl.SelectedIndex - 1];
                if (tabItem != null)
                {
                    Vector visualOffset = VisualTreeHelper.GetOffset(tabItem);
                    tabItemScrollViewer?.ScrollToHorizontalOffset(visualOffset.X);
                }
            }
        }

        private void Window_Closing(object sender, System.ComponentModel.CancelEventArgs e)
        {
            try
            {
                // While the app is already closing, further close requests are cancelled;
                // otherwise closingDevice decides, and its CancelMainWindowClosing flag cancels or
                // allows this close. Exceptions are swallowed and the cursor is restored in every
                // case.
                if (Globals.closingDevice.AppIsInClosingProcess)
                    e.Cancel = true;
                else
                {
                    Globals.closingDevice.CloseAppIfPossible();
                    e.Cancel = Globals.closingDevice.CancelMainWindowClosing;
                }
            }
            catch
            {
            }
            finally
            {
                GlobalCursorHelper.RestoreCursor();
            }
        }
    }
}
