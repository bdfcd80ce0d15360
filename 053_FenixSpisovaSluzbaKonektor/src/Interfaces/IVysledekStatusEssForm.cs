/*
 * COM-visible result of the ESSS settings form: message, error description and code, a record
 * identifier, a status enum, the chosen settings and the sender subject. Unlike the general status
 * result, it has no document, subject-id or file fields; it carries the sender as a full subject
 * instead.
 */
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface IVysledekStatusEssForm
    {
        string Zprava { get; set; }                                 //< Zpráva o stavu akce
        string Popis { get; set; }                                  //< Popis chyby
        string Kod { get; set; }                                    //< Kód chyby                                        
        tIdentifikator Identifikator { get; set; }                  //< identifikátor - zaznam z modelu komunikace
        EnStatus Status { get; set; }                               //< status formulare                               
        NastaveniESSSParametry NastaveniESSSParametry { get; set; } //< nastavení
        tSubjekt Subjekt { get; set; }                              //< odesílatel
    }
}
