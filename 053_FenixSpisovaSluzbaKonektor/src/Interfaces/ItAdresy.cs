/*
 * COM-visible address set: one data-box address plus arrays of electronic and postal addresses.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItAdresy
    {
        tAdresaDS AdresaDS { get; set; }
        /// <summary>
        /// There is no setter here or on the postal array, so callers grow both through the Add
        /// methods.
        /// </summary>
        tAdresaElektronicka[] AdresaElektronicka { get; }
        tAdresaPostovni[] AdresaPostovni { get; }

        void AddAdresaElektronicka(tAdresaElektronicka adresaElektronicka);
        void AddAdresaPostovni(tAdresaPostovni adresaPostovni);
    }
}
