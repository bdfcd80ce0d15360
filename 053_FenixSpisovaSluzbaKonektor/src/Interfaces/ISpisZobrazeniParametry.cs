/*
 * COM-visible parameters pairing authorization data with the identifier of the record to be shown.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ISpisZobrazeniParametry
    {
        tAutorizace Autorizace { get; set; }
        tIdSpisu IdSpis { get; set; }
    }
}
