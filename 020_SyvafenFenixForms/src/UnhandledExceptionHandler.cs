using System;
using System.Windows.Forms;
using System.Text;
using SpolecneKlient = Syvafen.Fenix.SpolecneKlient;
using IntProg = Syvafen.Fenix.Internals.ExceptionFormatter;
namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// Třída pro zachycení a zpracování neočekávaných výjimek na úrovni
    /// uživatelského rozhraní.
    /// </summary>
    class UnhandledExceptionHandler
    {
        private string exceptionInfo;
        /// <summary>
        /// Metoda sestavuje chybové hlášení pro okno výjimky a vkládá se do tagu Message
        /// </summary>
        /// <param name="exceptionMessage">Text výjimky</param>
        /// <returns>Struktura textu s obsahem chybového hlášení</returns>
        private static object buildMessage(string exceptionMessage)
        {
            StringBuilder sb = new StringBuilder();

            sb.Append(exceptionMessage);
            sb.AppendLine();
            sb.AppendLine();
            sb.Append("Pro podrobnosti klikněte na tlačítko Detail");

            return sb.ToString();
        }
        /// <summary>
        /// Metoda vytváří formulář s informacemi o obdržené chybové hlášce
        /// </summary>
        /// <param name="unhandledException">Obdržená výyimka</param>
        public static SpolecneKlient.MessageBoxWithDetail CreateErrorDialog(Exception unhandledException)
        {
            //formulář chybového hlášení
            SpolecneKlient.MessageBoxWithDetail internalExceptionError = new SpolecneKlient.MessageBoxWithDetail();

            //struktura textu detailního popisu chyby
            internalExceptionError.Detailtext = Application.ProductName + " verze: \t" + Application.ProductVersion + "\r\n" +
                "Čas výskytu chyby:\t" + System.DateTime.Now.ToString() + "\r\n" +
                "Uživatel@počítač:\t" + System.Environment.UserName + ", počítač: " + System.Environment.MachineName + "\r\n" +
                unhandledException.Message + "\r\n\r\n" +
                IntProg.Format(unhandledException);

            //vkládáme ikonu hlášky
            internalExceptionError.IconType = MessageBoxIcon.Error;

            //vkládáme zprávu externí výjimky
            internalExceptionError.Message = Convert.ToString(buildMessage(unhandledException.Message));

            //definujem titulek hlášky
            internalExceptionError.Title = "Neočekávaná chyba - " + Application.ProductName + " "
                                           + Application.ProductVersion;

            return internalExceptionError;
        }

        /// <summary>
        /// Delegát neošetřených výjimek
        /// </summary>
        /// <param name="t">Obdržená výjimka</param>
        public void OnThreadException(object sender, System.Threading.ThreadExceptionEventArgs t)
        {
            // If the error dialog itself throws, a plain message box shows both exceptions and the
            // application always exits.
            bool requiresQuit;
            try
            {
                requiresQuit = showErrorRequiresQuit(t.Exception);
            }
            catch (Exception exception)
            {
                exceptionInfo =
                    "Při výpisu neočekávané výjimky:\r\n" +
                    t.Exception.ToString() +
                    "\r\n\r\ndošlo k výjimce:\r\n" +
                    exception.ToString();

                MessageBox.Show(exceptionInfo,
                                "Fatální chyba",
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error);
                requiresQuit = true;
            }

            if (requiresQuit)
            {
                // Application.Exit asks the message loops to stop; it does not end the process
                // immediately.
                setErrorInformationAndExit(exceptionInfo);
            }
        }

        private void setErrorInformationAndExit(string exceptionMessage)
        {
            exceptionInfo = exceptionMessage;
            Application.Exit();
        }

        private bool showErrorRequiresQuit(Exception unhandledException)
        {
            // Only Ukoncit (quit) counts as a request to quit; any other result keeps the application
            // running.
            return CreateErrorDialog(unhandledException).ShowDialog(SpolecneKlient.MessageBoxWithDetailButtons.PokracovatUkoncit) ==
                SpolecneKlient.MessageBoxWithDetailResult.Ukoncit;
        }

    }
}
