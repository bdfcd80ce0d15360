/*
 * COM-visible shipment information: dispatch and delivery dates and times, message and shipment
 * ids, postal number, fee, weight, postal services, address text, state, note, file links and two
 * untyped items. Most optional value members carry a Specified flag.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItZasilkaInfo
    {
        DateTime CasDoruceni { get; set; }

        bool CasDoruceniSpecified { get; set; }

        DateTime CasVypraveni { get; set; }

        bool CasVypraveniSpecified { get; set; }

        DateTime DatumDoruceni { get; set; }

        bool DatumDoruceniSpecified { get; set; }

        DateTime DatumVypraveni { get; set; }

        bool DatumVypraveniSpecified { get; set; }

        string dmID { get; set; }

        string IdZasilky { get; set; }

        object Item { get; set; }

        object Item1 { get; set; }

        /// <summary>
        /// This array has a getter only; links are appended with AddOdkazyNaSoubory.
        /// </summary>
        tFileLink[] OdkazyNaSoubory { get; }

        string PodaciCislo { get; set; }

        /// <summary>
        /// Marshalled as COM CURRENCY, a 64-bit integer scaled by 10,000, so only four decimal
        /// places survive. For example, 12.34567 arrives as 12.3457 or is truncated depending on
        /// the marshaller's rounding.
        /// </summary>
        decimal Poplatek
        {
            [return: MarshalAs(UnmanagedType.Currency)]
            get;
            [param: MarshalAs(UnmanagedType.Currency)]
            set;
        }

        bool PoplatekSpecified { get; set; }

        tZasilkaInfoPostovniSluzby PostovniSluzby { get; set; }

        string Poznamka { get; set; }

        tZasilkaInfoStavZasilky StavZasilky { get; set; }

        bool StavZasilkySpecified { get; set; }

        tZasilkaInfoTextAdresy TextAdresy { get; set; }

        /// <summary>
        /// Uses the same CURRENCY marshalling and four-decimal limit as Poplatek.
        /// </summary>
        decimal Vaha
        {
            [return: MarshalAs(UnmanagedType.Currency)]
            get;
            [param: MarshalAs(UnmanagedType.Currency)]
            set;
        }

        bool VahaSpecified { get; set; }

        void AddOdkazyNaSoubory(tFileLink odkazyNaSoubory);
    }
}
