/*
 * Holds the typed result of the trade-register lookup by ico, filled by XmlSerializer from the
 * wrapped JSON answer. The index and count methods let COM clients walk zaznamy without touching
 * the array, and both treat a missing array as empty.
 */
using System;
using System.Linq;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI
{
    [ComVisible(true), Microsoft.VisualBasic.ComClass("14A6F1B0-11ED-4E1D-9CC8-A240E45EC79D", "F5E7247B-F6A6-4984-B897-5E69DFA5B09B", "94D37F4C-23E1-45ED-A003-05F79D115808"), ComDefaultInterface(typeof(Interfaces.IAresAPIOdpovediRZP))]
    public class AresAPIOdpovediRZP : Interfaces.IAresAPIOdpovediRZP
    {

        public string icoId { get; set; }

        /// <summary>
        /// Each repeated zaznamy element from the JSON array becomes one item, with no wrapper
        /// element expected.
        /// </summary>
        [System.Xml.Serialization.XmlElement("zaznamy")]
        public ZaznamRZP[] zaznamy { get; set; }




        /// <summary>
        /// Konstruktor
        /// </summary>
        public AresAPIOdpovediRZP()
        {
            icoId = string.Empty;

        }


        /// <summary>
        /// With 2 records, index 0 and 1 return records and index 2 returns null.
        /// </summary>
        public ZaznamRZP GetItemZaznamRZP(int index)
        {
            if (zaznamy != null && zaznamy.Count() > 0
                && index < zaznamy.Count())
                return zaznamy[index];
            else
                return null;
        }


        /// <summary>
        /// Returns 0 when the answer carried no records.
        /// </summary>
        public int GetZaznamyCount()
        {
            int itemCount = 0;
            if (zaznamy != null)
                itemCount = zaznamy.Count();
            return itemCount;
        }
    }
}
