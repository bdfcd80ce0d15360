/*
 * COM-visible disposal-regime contract holding an untyped object array of items.
 */
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItSkartacniRezim
    {
        object[] Items { get; set; }
    }
}
