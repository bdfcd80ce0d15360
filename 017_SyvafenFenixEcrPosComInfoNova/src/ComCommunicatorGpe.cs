using System.Security.Policy;
using Infonova.InoIOTunnelPlugin;
using System.Timers;
using System.IO.Ports;

namespace Syvafen.Fenix.EcrPosComInfoNova
{
    /// <summary>
    /// This wrapper adds no behaviour: all three constructors forward their arguments unchanged to
    /// the base, and the finalizer is empty, so nothing is closed here when an instance is
    /// collected.
    /// </summary>
    internal sealed class ComCommunicatorGpe : KbIngenicoComCommunicator
    {

        #region Constructors


        /// <summary>
        /// Konstruktor vytvori novou instanci tridy pro komunikaci s terminalem pres COM port. Logovani je vypnuto. COM port je nastaven
        /// na 115200. 
        /// </summary>
        /// <param name="ComAddress">Adresa COM portu, na kterem je pripojen platebni terminal</param>
        public ComCommunicatorGpe(string comAddress)
            : base(comAddress)
        {
        }

        /// <summary>
        /// Konstruktor vytvori novou instanci tridy pro komunikaci s terminalem pres COM port. 
        /// </summary>
        /// <param name="ComAddress">Adresa COM portu, na kterem je pripojen platebni terminal</param>
        /// <param name="Logging">Vypina/Zapina logovani nasti jednotlivych COM portu. Logovani je zde povoleno/zakazano globalne pro vsechny COM porty</param>
        /// <param name="LogPath">Adresar pro ukladani logu komunikace s platebnim terminalem, pokud je logovani povoleno</param>
        /// <param name="LogPeriod">Perioda zmeny logovacich souboru. Jeden den, jeden ukoncovaci pracovni den nebo jedna kalendarni hodina</param>
        public ComCommunicatorGpe(string comAddress, Logging logging, string logPath, LoggingPeriod logPeriod)
            : base(comAddress, logging, logPath, logPeriod)
        {
        }

        /// <summary>
        /// Konstruktor vytvori novou instanci tridy pro komunikaci s terminalem pres COM port. 
        /// </summary>
        /// <param name="ComAddress">Adresa COM portu, na kterem je pripojen platebni terminal</param>
        /// <param name="Logging">Vypina/Zapina logovani nasti jednotlivych COM portu. Logovani je zde povoleno/zakazano globalne pro vsechny COM porty</param>
        /// <param name="LogPath">Adresar pro ukladani logu komunikace s platebnim terminalem, pokud je logovani povoleno</param>
        /// <param name="LogPeriod">Perioda zmeny logovacich souboru. Jeden den, jeden ukoncovaci pracovni den nebo jedna kalendarni hodina</param>
        /// <param name="CurrencyCode">Kod meny jaka se ma nastavit na terminalu.</param>
        /// <param name="EcrId">ID pokladny, ktera bude komunikovat s platebnim terminalem</param>
        public ComCommunicatorGpe(string comAddress, Logging logging, string logPath, LoggingPeriod logPeriod, string currencyCode, string ecrId)
            : base(comAddress, logging, logPath, logPeriod, currencyCode, ecrId)
        {

        }

        /// <summary>
        /// Destruktor tridy pro vlakno.
        /// </summary>
        ~ComCommunicatorGpe()
        {

        }

        #endregion

    }
}
