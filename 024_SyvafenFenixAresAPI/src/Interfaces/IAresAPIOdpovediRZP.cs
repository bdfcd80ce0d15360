/*
 * Declares the COM default interface of AresAPIOdpovediRZP, giving indexed and counted access to
 * its records.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI.Interfaces
{
    [ComVisible(true)]
    public interface IAresAPIOdpovediRZP
    {
        string icoId { get; set; }
        ZaznamRZP[] zaznamy { get; set; }
        ZaznamRZP GetItemZaznamRZP(int index);
        int GetZaznamyCount();
    }


    
}
