/*
 * COM-visible dispatch record: the addressee, an identifier and the shipment information.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItVypraveni
    {
        tAdresat Adresat { get; set; }
        tIdentifikator Identifikator { get; set; }
        tZasilkaInfo ZasilkaInfo { get; set; }
    }
}
