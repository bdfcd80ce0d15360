/*
 * COM-visible resolution record: a date-time, the content and justification text, and an enum for
 * the resolution method.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItVyrizeni
    {
        DateTime DatumCasVyrizeni { get; set; }
        string ObsahVyrizeni { get; set; }
        string Oduvodneni { get; set; }
        tVyrizeniZpusobVyrizeni ZpusobVyrizeni { get; set; }
    }
}
