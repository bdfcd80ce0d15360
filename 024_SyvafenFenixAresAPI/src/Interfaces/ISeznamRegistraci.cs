/*
 * Declares a COM-visible contract with thirteen read-write string properties and no methods. Each
 * property name is stavZdroje plus a suffix.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI.Interfaces
{
    [ComVisible(true)]
    public interface ISeznamRegistraci
    {
        /// <summary>
        /// Nothing here validates values, so implementers decide what null or empty strings mean.
        /// </summary>
        string stavZdrojeVr { get; set; }
        string stavZdrojeRes { get; set; }
        string stavZdrojeRzp { get; set; }
        string stavZdrojeNrpzs { get; set; }
        string stavZdrojeRpsh { get; set; }
        string stavZdrojeRcns { get; set; }
        string stavZdrojeSzr { get; set; }
        string stavZdrojeDph { get; set; }
        string stavZdrojeSd { get; set; }
        string stavZdrojeIr { get; set; }
        string stavZdrojeCeu { get; set; }
        string stavZdrojeRs { get; set; }
        string stavZdrojeRed { get; set; }

    }

}
