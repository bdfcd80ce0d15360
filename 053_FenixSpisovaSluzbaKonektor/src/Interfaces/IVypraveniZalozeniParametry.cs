/*
 * COM-visible parameters bundling authorization, the target document's identifier and the dispatch
 * data for creating a dispatch.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface IVypraveniZalozeniParametry
    { 
        tAutorizace Autorizace { get; set; }

        tIdDokument IdDokument { get; set; }
        tVypraveni Vypraveni { get; set; }
    }
}
