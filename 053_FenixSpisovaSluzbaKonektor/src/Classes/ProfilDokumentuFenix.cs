/*
 * Carries two integer ids and three enum values for COM clients through IProfilDokumentuFenix;
 * with no constructor, the ids start at 0 and each enum at its zero value.
 */
namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using ASOL.FenixAvaConnector.Contracts.FenixEnums;
    using System.Runtime.InteropServices;

    [ComVisible(true), Guid("990815ED-D399-4E27-857F-DAA434057BD9")]
    [Microsoft.VisualBasic.ComClass("50E5E91A-4554-48D0-8709-191D366973BF",
        "666C15C8-DCA1-4D8A-98F8-82C449ECB180", "38E22D70-3F3A-4912-9288-0EF260B3B0A4")]
    [ComDefaultInterface(typeof(Interfaces.IProfilDokumentuFenix))]
    public class ProfilDokumentuFenix : Interfaces.IProfilDokumentuFenix {
        public int Doklad_id { get; set; }

        public int Subjekt_id { get; set; }

        public EnDokladTyp Dokladu_typ { get; set; }

        public EnSubjektTyp Subjekt_typ { get; set; }

        public EnUloha Uloha { get; set; }
    }
}
