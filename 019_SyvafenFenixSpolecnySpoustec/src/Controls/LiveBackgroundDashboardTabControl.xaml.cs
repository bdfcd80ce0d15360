/*
 * Code-behind for the dashboard tab. The constructor points WebView2 at a per-user data folder.
 * Releasing the mouse over the element tells a standard user it is reserved for administrators by
 * opening its tooltip, and a shared one-shot timer closes that tooltip after three seconds. Moving
 * the pointer away also closes it, and both paths go through one close method.
 */
using System.Windows;
using System.Windows.Controls;
using static Syvafen.Fenix.SpolecneKlient.SpojeniDb;
using Syvafen.Fenix.SpolecnySpoustec.Models.Shared;
using Microsoft.EntityFrameworkCore;
using Microsoft.Win32;
using Microsoft.Web.WebView2.Wpf;
using System.Windows.Controls.Primitives;
using System.Windows.Input;
using System.Timers;
using System;


namespace Syvafen.Fenix.SpolecnySpoustec.Controls
{
    public partial class LiveBackgroundDashboardTabControl : UserControl
    {
        ToolTip avaRegAdminInfoTtp;
        /// <summary>
        /// The timer is static, so all instances share it; null means no close is pending.
        /// </summary>
        static System.Timers.Timer AvaRegAdminInfoCloseToolTipTmr;
        public LiveBackgroundDashboardTabControl()
        {
            InitializeComponent();
            InitializeBrowser();
        }

        private void Button_Click(object sender, RoutedEventArgs e)
        {

        }

        /// <summary>
        /// WebView2 reads this environment variable only when its environment is created, so it is
        /// set in the constructor.
        /// </summary>
        private void InitializeBrowser()
        {
            // Set user data folder
            // Nastavení uživatelské složky dat
            Environment.SetEnvironmentVariable("WEBVIEW2_USER_DATA_FOLDER", Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)+ @"\Syvafen Solutions\Fenix\WebView2");
        }

        private void VwbAvaReg_MouseUp(object sender, MouseButtonEventArgs e)
        {
            if (Globals.Instance.ConnectionInfo.TypUzivatele == ETypUzivatele.Standard)
            {
                // The sender must carry a ToolTip object in its ToolTip property, otherwise this
                // cast throws.
                avaRegAdminInfoTtp = (ToolTip)((FrameworkElement)sender).ToolTip;
                avaRegAdminInfoTtp.Content = "Dostupné pouze pro uživatele s právy administrátora\u00a0!";
                avaRegAdminInfoTtp.Opacity = 100;
                avaRegAdminInfoTtp.IsOpen = true;
                RegAvaRegAdminInfoCloseToolTipTmrStart();
            }
        }

        private void RegAvaRegAdminInfoCloseToolTipTmrStart()
        {
            // While a close is pending, further clicks start no new timer, so the tooltip closes
            // three seconds after the first click.
            if (AvaRegAdminInfoCloseToolTipTmr == null)
            {
                // Create a one-shot timer with a three second interval.
                AvaRegAdminInfoCloseToolTipTmr = new System.Timers.Timer(3000);
                AvaRegAdminInfoCloseToolTipTmr.AutoReset = false;
                // Hook up the Elapsed event for the timer. 
                AvaRegAdminInfoCloseToolTipTmr.Elapsed += AvaRegAdminInfoCloseToolTipTmr_Elapsed;
                // Start the timer
                AvaRegAdminInfoCloseToolTipTmr.Start();
            }
        }

        private void AvaRegAdminInfoCloseToolTipTmr_Elapsed(object sender, ElapsedEventArgs e)
        {
            // The handler is detached and the field cleared so the next click builds a fresh
            // timer.
            AvaRegAdminInfoCloseToolTipTmr.Elapsed -= AvaRegAdminInfoCloseToolTipTmr_Elapsed;
            AvaRegAdminInfoCloseToolTipTmr = null;

            AvaRegAdminInfoToolTipClose();
        }

        private void VwbAvaReg_MouseLeave(object sender, MouseEventArgs e)
        {
            AvaRegAdminInfoToolTipClose();
        }

        private void AvaRegAdminInfoToolTipClose()
        {
            // Elapsed fires on a thread-pool thread, so the tooltip is changed through the UI
            // dispatcher.
            Application.Current.Dispatcher.Invoke(() =>
            {
                // The field is still null if the pointer leaves before any click.
                if (avaRegAdminInfoTtp != null)
                {
                    if (avaRegAdminInfoTtp.IsOpen)
                    {
                        avaRegAdminInfoTtp.IsOpen = false;
                        avaRegAdminInfoTtp.Opacity = 0;
                        avaRegAdminInfoTtp.Content = null;
                    }
                }
            });
        }


    }
}
