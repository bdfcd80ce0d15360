/*
 * Holds a delivery address as up to three free-text lines, filled by XmlSerializer from the keys
 * radekAdresy1 to radekAdresy3 and exposed to COM through IAdresaDorucovaci.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI
{
    [ComVisible(true), Microsoft.VisualBasic.ComClass("A9985ED0-B128-4495-8CC0-6AAB0AF88DB7", "ADA3E8A8-120D-4C0D-96E4-2E6804414FFD", "81440839-F7AC-45B1-A1D9-C00B8D5F8344"), ComDefaultInterface(typeof(Interfaces.IAdresaDorucovaci))]
    public class AdresaDorucovaci : Interfaces.IAdresaDorucovaci
    {
        public string radekAdresy1 { get; set; }
        public string radekAdresy2 { get; set; }
        public string radekAdresy3 { get; set; }

        /// <summary>
        /// Konstruktor
        /// </summary>
        public AdresaDorucovaci()
        {
            // Lines missing from the answer stay empty rather than null.
            radekAdresy1 = string.Empty;
            radekAdresy2 = string.Empty;
            radekAdresy3 = string.Empty;
        }
    }
}
