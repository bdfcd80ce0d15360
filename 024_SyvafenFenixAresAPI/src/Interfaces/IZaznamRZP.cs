/*
 * Declares a COM-visible record contract with string fields and an AngazovanaOsobaRzp array, plus
 * index and count methods for stepping through that array element by element.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI.Interfaces
{
    [ComVisible(true)]
    public interface IZaznamRZP
    {
        string ico { get; set; }
        string obchodniJmeno { get; set; }
        string pravniForma { get; set; }
        string financniUrad { get; set; }
        string typSubjektu { get; set; }
        AngazovanaOsobaRzp[] angazovaneOsoby { get; set; }

        AngazovanaOsobaRzp GetItemAngazovanaOsobaRzp(int index);


        int GetAngazovaneOsobyCount();
    }
}
