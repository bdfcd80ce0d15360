/*
 * Declares a COM-visible contract for one subject record. It has read-write string fields, a
 * string array, and three nested objects of types Adresa, AdresaDorucovaci and SeznamRegistraci.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI.Interfaces
{
    [ComVisible(true)]
    public interface IEkonomickySubjekt
    {
        string ico { get; set; }
        string obchodniJmeno { get; set; }
        string pravniForma { get; set; }
        string financniUrad { get; set; }
        /// <summary>
        /// Dates are typed as plain strings, so this contract enforces no parsing or format rule on
        /// them.
        /// </summary>
        string datumVzniku { get; set; }
        string datumZaniku { get; set; }
        string datumAktualizace { get; set; }
        string dic { get; set; }
        string icoId { get; set; }
        string[] czNace { get; set; }
        Adresa sidlo { get; set; }
        AdresaDorucovaci adresaDorucovaci { get; set; }
        SeznamRegistraci seznamRegistraci { get; set; }
    }
}
