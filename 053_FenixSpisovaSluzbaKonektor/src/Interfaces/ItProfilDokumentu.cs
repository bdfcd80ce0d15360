/*
 * COM-visible top-level document profile. It covers reference numbers and barcode, creation,
 * closing and archive timestamps, delivery, attachment and sheet counts, register entry, disposal
 * regime and subject group. It also holds related documents and subjects, dispatches, resolution
 * and authorization. Collection members have getters only and grow through the matching Add
 * methods.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    /// <summary>
    /// Interface top datovy model
    /// </summary>
    [ComVisible(true)]
    public interface ItProfilDokumentu
    {
        string BarCode { get; set; }
        string CisloJednaci { get; set; }
        string CjOdesilatel { get; set; }
        DateTime DatumCasPredaniDoArchivuNeboSkartace { get; set; }
        /// <summary>
        /// Each DateTime or int with a Specified twin uses it to tell XmlSerializer whether to emit
        /// the value. DatumCasVytvoreni has no twin, so it is always present.
        /// </summary>
        bool DatumCasPredaniDoArchivuNeboSkartaceSpecified { get; set; }
        DateTime DatumCasPredaniDoSpisovny { get; set; }
        bool DatumCasPredaniDoSpisovnySpecified { get; set; }
        DateTime DatumCasUzavreni { get; set; }
        bool DatumCasUzavreniSpecified { get; set; }
        DateTime DatumCasVytvoreni { get; set; }
        tDoplnujiciDataDokument DoplnujiciData { get; set; }
        tDoruceni Doruceni { get; set; }
        string DruhPriloh { get; set; }
        tIdentifikator Identifikator { get; set; }
        string Nazev { get; set; }
        /// <summary>
        /// This array has a getter only; through this contract, links are added only with
        /// AddOdkazyNaSoubory.
        /// </summary>
        tFileLink[] OdkazyNaSoubory { get; }
        int PocetListu { get; set; }
        int PocetListuPriloh { get; set; }
        int PocetPriloh { get; set; }
        string PodaciDenik { get; set; }
        int PodaciDenikPoradi { get; set; }
        /// <summary>
        /// An int cannot be null, so this flag marks whether PodaciDenikPoradi holds a real order
        /// number.
        /// </summary>
        bool PodaciDenikPoradiSpecified { get; set; }
        string PodaciDenikRok { get; set; }
        string Popis { get; set; }
        string Poznamka { get; set; }
        tSkartacniRezim SkartacniRezim { get; set; }
        tSouvisejiciDokument[] SouvisejiciDokument { get; }
        tSouvisejiciSubjekt[] SouvisejiciSubjekty { get; }
        string SpisovaZnacka { get; set; }
        tProfilDokumentuStavDokumentu StavDokumentu { get; set; }
        string TypDokumentu { get; set; }
        tVecnaSkupina VecnaSkupina { get; set; }
        string VlastniKdo { get; set; }
        tVypraveni[] Vypraveni { get; }
        tVyrizeni Vyrizeni { get; set; }
        tZmocneni Zmocneni { get; set; }

        void AddOdkazyNaSoubory(tFileLink odkazyNaSoubory);
        void AddSouvisejiciDokument(tSouvisejiciDokument souvisejiciDokument);
        void AddSouvisejiciSubjekty(tSouvisejiciSubjekt souvisejiciSubjekty);
        void AddVypraveni(tVypraveni vypraveni);
    }
}
