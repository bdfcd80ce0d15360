/*
 * Holds the typed result of the name search: the total hit count and the matched subjects.
 * XmlSerializer fills it from the wrapped JSON answer, and it is exposed to COM through
 * IAresAPIOdpovedi with an index accessor alongside the array.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI
{
    [ComVisible(true), Microsoft.VisualBasic.ComClass("63D35DB5-DE9F-4859-8F73-C88FBB13B888", "F9A934FA-7879-4598-8557-03DBE97B7ED9", "15D28246-B345-4918-BAC6-C5FFFCC477A7"), ComDefaultInterface(typeof(Interfaces.IAresAPIOdpovedi))]
    public class AresAPIOdpovedi : Interfaces.IAresAPIOdpovedi
    {

        public int pocetCelkem { get; set; }

        /// <summary>
        /// Without XmlElement, XmlSerializer would expect a wrapper element around the items; with
        /// it, each repeated ekonomickeSubjekty element produced from the JSON array becomes one
        /// item.
        /// </summary>
        [System.Xml.Serialization.XmlElement("ekonomickeSubjekty")]
        public EkonomickySubjekt[] ekonomickeSubjekty { get; set; }




        /// <summary>
        /// Konstruktor
        /// </summary>
        public AresAPIOdpovedi()
        {
        }

        /// <summary>
        /// Replaces any existing items instead of appending: afterwards the array holds only this
        /// subject and pocetCelkem is 1.
        /// </summary>
        public void Add(EkonomickySubjekt ekonomickySubjekt)
        {
            pocetCelkem = 1;
            ekonomickeSubjekty = new EkonomickySubjekt[] {
            ekonomickySubjekt
            };
        

        }

        /// <summary>
        /// Returns null instead of throwing when the array is null or empty or the index is past
        /// the end; with 3 items, index 3 gives null.
        /// </summary>
        public EkonomickySubjekt GetItemEkonomickySubjekt(int index)
        {
            if (ekonomickeSubjekty != null && ekonomickeSubjekty.Length > 0
                && index < ekonomickeSubjekty.Length)
                return ekonomickeSubjekty[index];
            else
                return null;                                                  
        }
    }
}
