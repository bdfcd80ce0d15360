/*
 * Holds one person listed in a trade-register record, filled by XmlSerializer as an item of
 * ZaznamRZP.angazovaneOsoby and exposed to COM through IAngazovanaOsobaRzp. Every field, dates
 * included, is a string, so values arrive as the text the register sent and no date parsing can
 * fail here.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI
{
    [ComVisible(true), Microsoft.VisualBasic.ComClass("DD6A4347-01E4-4227-AEB3-A4E30AE23986", "51322CD0-5323-4134-9A27-72F91C4160BE", "43BBF464-AE69-4159-8B3A-EDFD84BE94FB"), ComDefaultInterface(typeof(Interfaces.IAngazovanaOsobaRzp))]
    public class AngazovanaOsobaRzp : Interfaces.IAngazovanaOsobaRzp
    {
        public string jmeno { get; set; }
        public string prijmeni { get; set; }
        public string titulPredJmenem { get; set; }
        public string titulZaJmenem { get; set; }
        public string datumNarozeni { get; set; }
        public string platnostOd { get; set; }
        public string platnostDo { get; set; }
        public string statniObcanstvi { get; set; }
        public string typAngazma { get; set; }

        /// <summary>
        /// Konstruktor
        /// </summary>
        public AngazovanaOsobaRzp()
        {
            // A field left empty here means the answer did not carry that key.
            jmeno = string.Empty;
            prijmeni = string.Empty;
            titulPredJmenem = string.Empty;
            titulZaJmenem = string.Empty;
            datumNarozeni = string.Empty;
            platnostOd = string.Empty;
            platnostDo = string.Empty;
            statniObcanstvi = string.Empty;
            typAngazma = string.Empty;
        }
    }
}
