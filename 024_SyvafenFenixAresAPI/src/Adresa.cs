/*
 * Holds one address as the register returns it, exposed to COM clients through IAdresa.
 * XmlSerializer fills instances after the JSON answer has been turned into XML, so each property
 * name must match its JSON key exactly, case included. Keys with no matching property are dropped,
 * and properties with no matching key keep the constructor defaults.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI
{
    /// <summary>
    /// The three fixed identifiers are the class, interface and event identifiers that registered
    /// COM clients bind to, so changing any of them breaks clients built against the old ones.
    /// </summary>
    [ComVisible(true), Microsoft.VisualBasic.ComClass("11FFF048-2D7D-4F72-8870-B55F93A6A6CA", "86FA0C2C-5361-4C2D-B9D4-2BF2AAE59419", "0B6959CA-0E95-4EBF-B15D-785B016662BF"), ComDefaultInterface(typeof(Interfaces.IAdresa))]
    public class Adresa : Interfaces.IAdresa
    {
        /// <summary>
        /// The numeric parts are ints, so a JSON value that is not a whole number makes
        /// deserialization throw, and the calling lookup turns that into its error message.
        /// </summary>
        public int cisloDomovni { get; set; }
        public int cisloOrientacni { get; set; }
        public string cisloOrientacniPismeno { get; set; }
        public int kodAdresnihoMista { get; set; }
        public int kodCastiObce { get; set; }
        public int kodKraje { get; set; }
        public int kodMestskeCastiObvodu { get; set; }
        public int kodMestskehoObvodu { get; set; }
        public int kodObce { get; set; }
        public int kodOkresu { get; set; }
        public int kodSpravnihoObvodu { get; set; }
        public string kodStatu { get; set; }
        public int kodUlice { get; set; }
        public string nazevCastiObce { get; set; }
        public string nazevKraje { get; set; }
        public string nazevMestskeCastiObvodu { get; set; }
        public string nazevMestskehoObvodu { get; set; }
        public string nazevObce { get; set; }
        public string nazevOkresu { get; set; }
        public string nazevSpravnihoObvodu { get; set; }
        public string nazevStatu { get; set; }
        public string nazevUlice { get; set; }
        public int psc { get; set; }
        public string textovaAdresa { get; set; }


        /// <summary>
        /// Konstruktor
        /// </summary>
        public Adresa()
        {
            // Zero and the empty string stand for a part the answer did not contain, so a COM
            // caller reading a fresh or partly filled address gets no nulls.
            cisloDomovni = 0;
            cisloOrientacni = 0;
            cisloOrientacniPismeno = string.Empty;
            kodAdresnihoMista = 0;
            kodCastiObce = 0;
            kodKraje = 0;
            kodMestskeCastiObvodu = 0;
            kodMestskehoObvodu = 0;
            kodObce = 0;
            kodOkresu = 0;
            kodSpravnihoObvodu = 0;
            kodStatu = string.Empty;
            kodUlice = 0;
            nazevCastiObce = string.Empty;
            nazevKraje = string.Empty;
            nazevMestskeCastiObvodu = string.Empty;
            nazevMestskehoObvodu = string.Empty;
            nazevObce = string.Empty;
            nazevOkresu = string.Empty;
            nazevSpravnihoObvodu = string.Empty;
            nazevStatu = string.Empty;
            nazevUlice = string.Empty;
            psc = 0;
            textovaAdresa = string.Empty;
        }
    }
}
