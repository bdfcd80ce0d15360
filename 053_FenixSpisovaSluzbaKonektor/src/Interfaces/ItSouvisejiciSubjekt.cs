/*
 * COM-visible link to a related subject with a list of link reasons. The string array grows only
 * through AddDuvodvazby.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItSouvisejiciSubjekt
    {
        string[] Duvodvazby { get; }
        tSubjekt Subjekt { get; set; }

        void AddDuvodvazby(string duvodvazby);
    }
}
