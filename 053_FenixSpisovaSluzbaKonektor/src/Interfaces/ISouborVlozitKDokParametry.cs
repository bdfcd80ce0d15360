/*
 * COM-visible parameters for adding files to a stored document: authorization, document and file
 * references, and source application, id and IČO.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ISouborVlozitKDokParametry
    {
        tAutorizace Autorizace { get; set; }
        tIdDokument Dokument { get; set; }
        tFile File { get; set; }
        int EssDokument { get; set; }

        string Aplname { get; set; }
        string FenixDokumentZdroj { get; set; }
        long fenixDokumentId { get; set; }
        double Ico { get; set; }

        /// <summary>
        /// Adds one file entry by integer id and name, with a boolean display flag.
        /// </summary>
        void AddSoubory(int Soubor, string Nazev, bool ZobrazSoubor);
    }
}
