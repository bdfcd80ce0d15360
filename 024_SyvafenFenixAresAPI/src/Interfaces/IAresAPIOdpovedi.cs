/*
 * Declares the COM default interface of AresAPIOdpovedi, exposing the hit count and the array plus
 * the Add and index accessor methods.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI.Interfaces
{
    [ComVisible(true)]
    public interface IAresAPIOdpovedi
    {
        int pocetCelkem { get; set; }
        EkonomickySubjekt[] ekonomickeSubjekty { get; set; }
        void Add(EkonomickySubjekt ekonomickySubjekt);
        EkonomickySubjekt GetItemEkonomickySubjekt(int index);




    }
}
