/*
 * COM-visible pairing of a subject with an address, used here for both senders and addressees.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItAdresat
    {
        tAdresa Adresa { get; set; }
        tSubjekt Subjekt { get; set; }
    }
}
