/*
 * COM-visible document identifier: an identifier pair plus optional additional XML data.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItIdDokument
    {
        tDoplnujiciData DoplnujiciData { get; set; }
        tIdentifikator Identifikator { get; set; }
    }
}
