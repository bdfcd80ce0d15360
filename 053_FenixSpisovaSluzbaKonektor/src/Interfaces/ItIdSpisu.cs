/*
 * COM-visible identifier of a case file: an identifier pair plus optional additional XML data.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItIdSpisu
    {
        tDoplnujiciData DoplnujiciData { get; set; }
        tIdentifikator Identifikator { get; set; }
    }
}
