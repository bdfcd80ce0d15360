/*
 * COM-visible wrapper exposing a single untyped address item as object.
 */
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItAdresa
    {
        object Item { get; set; }
    }
}
