using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    /// <summary>
    /// Common result of connector calls, carrying either an error in Kod and Popis or the ESSS
    /// identifiers.
    /// </summary>
    [ComVisible(true)]
    public interface IVysledekStatus
    {
        string Zprava { get; set; }                 //< Zpráva o stavu akce
        string Popis { get; set; }                  //< Popis chyby
        string Kod { get; set; }                    //< Kód chyby
        int EssDokumentId { get; set; }             //< Dokument...
        string EssCisloJednaciId { get; set; }      //< ...cislo jednaci dokumentu
        string EssSpisovaZnacka { get; set; }       //< ...spisová značka dokumentu
        bool ZobrazitDokument { get; set; }         //< Otevřít se zobrazeným dokumentem
        int KdfEkosubId { get; set; }               //< Subjekt...
        string KdfEkosubNazev { get; set; }         //< ...název subjektu na ESSS
        decimal KdfEkosubIco { get; set; }          //< ...IČ subjektu na ESSS

        bool DokumentSeSpisem { get; set; }         //< Je to spis??
        tIdentifikator Identifikator { get; set; }
        EnStatus Status { get; set; }               //< Je dokument ulozen, uzavren
        /// <summary>
        /// Lower-case name is part of the COM contract.
        /// </summary>
        Organization[] organization { get; set; }   //< Organizace
        string CestaSoubor { get; set; }            //< Cesta k souboru k vypraveni
        string NazevSoubor { get; set; }            //< Nazev souboru k vypraveni

        NastaveniESSSParametry NastaveniESSSParametry { get; set; }
    }
}
