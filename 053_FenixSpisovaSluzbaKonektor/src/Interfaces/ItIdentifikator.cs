/*
 * COM-visible identifier made of a value string and a string naming its source.
 */
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItIdentifikator
    {
        string HodnotaID { get; set; }
        string ZdrojID { get; set; }
    }
}
