/*
 * COM-visible contract for filter values over records: text fields such as barcode, reference
 * number, name and note, a creation-date lower bound, and state and record-type enums.
 */
using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using System;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface IFiltrParametry
    {
        public string BarCode { get; set; }
        public string CisloJednaci { get; set; }
        /// <summary>
        /// This is a plain DateTime rather than a nullable one, so an unset value reads as
        /// DateTime.MinValue.
        /// </summary>
        public DateTime DatumZalozeniOd { get; set; }
        public string Nazev { get; set; }
        public string Poznamka { get; set; }
        public string SpisovyZnak { get; set; }
        public EStav Stav { get; set; }
        public string TypDokumentu { get; set; }
        public ETypZaznamu TypZaznamu { get; set; }
    }
}
