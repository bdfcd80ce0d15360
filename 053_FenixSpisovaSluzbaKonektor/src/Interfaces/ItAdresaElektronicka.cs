/*
 * COM-visible contract for one electronic address: an identifier, the contact string and an enum
 * giving its type.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItAdresaElektronicka
    {
        tIdentifikator Identifikator { get; set; }
        string Kontakt { get; set; }
        tAdresaElektronickaTyp Typ { get; set; }
    }
}
