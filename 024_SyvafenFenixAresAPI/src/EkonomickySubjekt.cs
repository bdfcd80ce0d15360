/*
 * Holds one economic subject as returned by the ico lookup and inside search results, filled by
 * XmlSerializer and exposed to COM through IEkonomickySubjekt. Identifiers and dates are kept as
 * the strings the answer carried. czNace is a string array that stays null when the answer has no
 * such key.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI
{
    [ComVisible(true), Microsoft.VisualBasic.ComClass("62FE33CE-C5AE-4E10-A7F6-37C3209E9652", "F06CADCC-683A-41DC-8D5A-6C99AB603B37", "99AA8E20-6DD7-4093-AE92-B29A05FA959C"), ComDefaultInterface(typeof(Interfaces.IEkonomickySubjekt))]
    public class EkonomickySubjekt : Interfaces.IEkonomickySubjekt
    {
        public string ico { get; set; }
        public string obchodniJmeno { get; set; }
        public string pravniForma { get; set; }
        public string financniUrad { get; set; }
        public string datumVzniku { get; set; }
        public string datumZaniku { get; set; }
        public string datumAktualizace { get; set; }
        public string dic { get; set; }
        public string icoId { get; set; }
        /// <summary>
        /// Each repeated czNace element from the JSON array becomes one array item, with no wrapper
        /// element.
        /// </summary>
        [System.Xml.Serialization.XmlElement("czNace")]
        public string[] czNace { get; set; }
        public Adresa sidlo { get; set; }
        public AdresaDorucovaci adresaDorucovaci { get; set; }
        public SeznamRegistraci seznamRegistraci { get; set; }

        /// <summary>
        /// Konstruktor
        /// </summary>
        public EkonomickySubjekt()
        {
            ico = string.Empty;
            obchodniJmeno = string.Empty;
            pravniForma = string.Empty;
            financniUrad = string.Empty;
            datumVzniku = string.Empty;
            datumZaniku = string.Empty;
            datumAktualizace = string.Empty;
            dic = string.Empty;
            icoId = string.Empty;
            // The nested objects are created up front, so a caller reading sidlo, adresaDorucovaci
            // or seznamRegistraci gets empty values instead of null when the answer lacked them.
            sidlo = new Adresa();
            adresaDorucovaci = new AdresaDorucovaci();
            seznamRegistraci = new SeznamRegistraci();

        }
    }
}
