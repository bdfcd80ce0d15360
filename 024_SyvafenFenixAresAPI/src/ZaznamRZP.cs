/*
 * Holds one record of the trade-register answer, filled by XmlSerializer as an item of
 * AresAPIOdpovediRZP.zaznamy and exposed to COM through IZaznamRZP. The listed persons are reached
 * through index and count methods that treat a missing array as empty.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI
{
    [ComVisible(true), Microsoft.VisualBasic.ComClass("F8D5DC5B-B275-460D-970A-BF88006EFF73", "2E281143-2F99-42A7-BEEC-22F6898C0346", "9B33E118-E51D-498A-A59F-3BD60C5F4238"), ComDefaultInterface(typeof(Interfaces.IZaznamRZP))]
    public class ZaznamRZP : Interfaces.IZaznamRZP
    {
        public string ico { get; set; }
        public string obchodniJmeno { get; set; }
        public string pravniForma { get; set; }
        public string financniUrad { get; set; }
        public string typSubjektu { get; set; }
        /// <summary>
        /// Each repeated angazovaneOsoby element from the JSON array becomes one item. The
        /// constructor does not create this array, so it stays null when the record lists nobody.
        /// </summary>
        [System.Xml.Serialization.XmlElement("angazovaneOsoby")]
        public AngazovanaOsobaRzp[] angazovaneOsoby { get; set; }




        /// <summary>
        /// Konstruktor
        /// </summary>
        public ZaznamRZP()
        {
            ico = string.Empty;
            obchodniJmeno = string.Empty;
            pravniForma = string.Empty;
            financniUrad = string.Empty;
            typSubjektu = string.Empty;


        }


        /// <summary>
        /// With 2 persons, index 2 returns null instead of throwing.
        /// </summary>
        public AngazovanaOsobaRzp GetItemAngazovanaOsobaRzp(int index)
        {
            if (angazovaneOsoby != null && angazovaneOsoby.Length > 0
                && index < angazovaneOsoby.Length)
                return angazovaneOsoby[index];
            else
                return null;
        }

        /// <summary>
        /// Returns 0 when no persons were listed.
        /// </summary>
        public int GetAngazovaneOsobyCount()
        {
            int itemCount = 0;
            if (angazovaneOsoby != null)
                itemCount = angazovaneOsoby.Length;
            return itemCount;
        }
    }
}
