/*
 * Holds a set of search values for COM clients, exposed through IFiltrParametry as its default
 * interface, with no logic beyond default values.
 */
namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System;
    using ASOL.FenixAvaConnector.Contracts.FenixEnums;
    using System.Runtime.InteropServices;

    [ComVisible(true), Guid("4F813019-BE31-4617-868A-6AECB9366493")]
    [Microsoft.VisualBasic.ComClass("8BD44225-18A8-4E85-9509-FA3926E510E2",
        "292471B3-ECF5-43D7-AAB4-C4576E09A65F", "683923A8-EF3C-4A4D-89A1-C2851598B1D9")]
    [ComDefaultInterface(typeof(Interfaces.IFiltrParametry))]
    public class FiltrParametry : Interfaces.IFiltrParametry {
        /// <summary>
        /// The string properties start as empty strings rather than null, so COM callers can read
        /// them at once; DatumZalozeniOd stays DateTime.MinValue and Stav and TypZaznamu keep their
        /// enum zero value.
        /// </summary>
        public FiltrParametry() {
            this.BarCode = "";
            this.CisloJednaci = "";
            this.Nazev = "";
            this.Poznamka = "";
            this.SpisovyZnak = "";
            this.TypDokumentu = "";
        }

        public string BarCode { get; set; }
        public string CisloJednaci { get; set; }
        public DateTime DatumZalozeniOd { get; set; }
        public string Nazev { get; set; }
        public string Poznamka { get; set; }
        public string SpisovyZnak { get; set; }
        public EStav Stav { get; set; }
        public string TypDokumentu { get; set; }
        public ETypZaznamu TypZaznamu { get; set; }
    }
}
