/*
 * Acts as the search filter sent as the JSON body of the POST search. obchodniJmeno is its only
 * property and is not initialized, so an unset name is sent as null.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI
{
    [ComVisible(true), Microsoft.VisualBasic.ComClass("EF59B063-3AD2-4408-9C3A-95584D49396D", "BFB4B9B7-8208-4674-BDED-2EA53BC07B63", "1B207824-389F-48EF-9F04-F1CE20C5F221"), ComDefaultInterface(typeof(Interfaces.IAresAPIFiltr))]
    public class AresAPIFiltr : Interfaces.IAresAPIFiltr
    {
        public string obchodniJmeno { get; set; }

        /// <summary>
        /// Konstruktor
        /// </summary>
        public AresAPIFiltr()
        {
        }
    }
}
