/*
 * Holds, for each source register, the status string the answer reports for this subject.
 * XmlSerializer fills it as the seznamRegistraci part of EkonomickySubjekt, and it is exposed to
 * COM through ISeznamRegistraci. Values are kept as text, so no status is interpreted here.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI
{
    [ComVisible(true), Microsoft.VisualBasic.ComClass("9BE7C6ED-917B-4455-A4DD-C9E9C9D0DBB4", "D883CED4-110E-4A68-B957-6235CCCBCDC5", "2E47E444-A34E-455A-A9E5-3CCAEAB713F6"), ComDefaultInterface(typeof(Interfaces.ISeznamRegistraci))]
    public class SeznamRegistraci : Interfaces.ISeznamRegistraci
    {
        /// <summary>
        /// Each property name must match the answer's key exactly, case included, or XmlSerializer
        /// leaves that property at its default.
        /// </summary>
        public string stavZdrojeVr { get; set; }     
        public string stavZdrojeRes { get; set; }
        public string stavZdrojeRzp { get; set; }
        public string stavZdrojeNrpzs { get; set; }
        public string stavZdrojeRpsh { get; set; }
        public string stavZdrojeRcns { get; set; }
        public string stavZdrojeSzr { get; set; }
        public string stavZdrojeDph { get; set; }
        public string stavZdrojeSd { get; set; }
        public string stavZdrojeIr { get; set; }
        public string stavZdrojeCeu { get; set; }
        public string stavZdrojeRs { get; set; }
        public string stavZdrojeRed { get; set; }



        /// <summary>
        /// Konstruktor
        /// </summary>
        public SeznamRegistraci()
        {
            // Statuses the answer omits stay empty rather than null.
            stavZdrojeVr = string.Empty;
            stavZdrojeRes = string.Empty;
            stavZdrojeRzp = string.Empty;
            stavZdrojeNrpzs = string.Empty;
            stavZdrojeRpsh = string.Empty;
            stavZdrojeRcns = string.Empty;
            stavZdrojeSzr = string.Empty;
            stavZdrojeDph = string.Empty;
            stavZdrojeSd = string.Empty;
            stavZdrojeIr = string.Empty;
            stavZdrojeCeu = string.Empty;
            stavZdrojeRs = string.Empty;
            stavZdrojeRed = string.Empty;
        }
    }
}
