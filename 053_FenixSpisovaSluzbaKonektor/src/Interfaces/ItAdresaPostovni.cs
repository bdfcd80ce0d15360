/*
 * COM-visible postal address made of separate string parts (municipality and its part, district,
 * street, house numbers, postcode, PO box, country, note, RUIAN link), plus an identifier and an
 * address-type enum.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItAdresaPostovni
    {
        public string CastObce { get; set; }

        public string DodaciPosta { get; set; }

        public string EvidencniCislo { get; set; }

        public tIdentifikator Identifikator { get; set; }

        public string MestskaCast { get; set; }

        public string Obec { get; set; }

        public string Okres { get; set; }

        public string OrientacniCislo { get; set; }

        public string POBOX { get; set; }

        public string PopisneCislo { get; set; }

        public string Poznamka { get; set; }

        public string Psc { get; set; }

        public string RuianVazba { get; set; }

        tAdresaPostovniTypAdresy TypAdresy { get; set; }

        /// <summary>
        /// Companion to TypAdresy in the ...Specified pattern used by XmlSerializer, which writes
        /// the enum only while this flag is true.
        /// </summary>
        public bool TypAdresySpecified { get; set; }

        public string Ulice { get; set; }

        public string Zeme { get; set; }

        public string ZnakCisOrientacni { get; set; }
    }
}
