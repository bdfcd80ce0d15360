/*
 * COM-visible wrapper exposing one untyped file item as object.
 */
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItFile
    {
        object Item { get; set; }
    }
}
