/*
 * COM-visible delivery contract pairing the sender with the shipment information.
 */
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItDoruceni
    {
        Classes.tAdresat Odesilatel { get; set; }
        Classes.tZasilkaInfo ZasilkaInfo { get; set; }
    }
}
