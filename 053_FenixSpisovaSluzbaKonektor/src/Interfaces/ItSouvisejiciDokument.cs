/*
 * COM-visible link to a related document: its identifier, a reason enum, a free-text reason and
 * optional XML data.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItSouvisejiciDokument
    {
        tDoplnujiciData DoplnujiciData { get; set; }
        tSouvisejiciDokumentDuvodId DuvodId { get; set; }
        string DuvodText { get; set; }
        tIdentifikator Identifikator { get; set; }
    }
}
