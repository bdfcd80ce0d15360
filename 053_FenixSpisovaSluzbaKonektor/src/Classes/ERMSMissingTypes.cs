// NSESS ERMS v2 message types and enumerations (namespace http://nsess.public.cz/erms/v_02_00) that the
// xsd-generated classes of this folder refer to but that were not among them: written in their plainest form,
// with the members the code uses.
namespace Fenix.SpisovaSluzba.Konektor.Classes
{
    [System.Xml.Serialization.XmlType(Namespace = "http://nsess.public.cz/erms/v_02_00")]
    public enum tSubjektTypSubjektu { PO, FO, PFO, OSVC, Organ, Pravnicka, Fyzicka, P, F, B }
    [System.Xml.Serialization.XmlType(Namespace = "http://nsess.public.cz/erms/v_02_00")]
    public enum tAdresaPostovniTypAdresy { TrvaleBydliste, Sidlo, Kontaktni }
    [System.Xml.Serialization.XmlType(Namespace = "http://nsess.public.cz/erms/v_02_00")]
    public enum tAdresaElektronickaTyp { mail, tel, fax }
    public enum tZasilkaInfoPostovniSluzbyPostovniSluzbaId { }
    public enum ItemsChoiceType { }
    public enum tZasilkaInfoStavZasilky { }
    public enum tVyrizeniZpusobVyrizeni { }
    public enum tSouvisejiciDokumentDuvodId { }
    public enum tProfilDokumentuStavDokumentu { }
    public enum tFileLinkDmFinalniVerze { }
    public enum tFileLinkDmFileMetaType { }
    public enum tProfilSpisuZpusobVedeni { }
    public enum tProfilSpisuStavSpisu { }
    public enum tProfilSpisuDokumentyVlozeneDokumentUplnyVlozenyStavZarazeniDoSpisu { }
    public enum tProfilSpisuDokumentyVlozeneDokumentIdVlozenyStavZarazeniDoSpisu { }
    public enum DokumentVlozeniDoSpisuDokumentyVlozeneDokumentUplnyVlozenyStavZarazeniDoSpisu { }
    public enum DokumentVlozeniDoSpisuDokumentyVlozeneDokumentIdVlozenyStavZarazeniDoSpisu { }
    public enum WsTestResponsePosledniPrijataDavkaStav { }
    public enum WsTestResponsePosledniOdeslanaDavkaStav { }
    public enum tZasilkaInfoZpusobManipulaceId { }
    public enum tZasilkaInfoDruhZasilkyId { }
    public enum tSkartacniRezimSkartacniZnak { }

    public class tFileId { }
    public class tFile1 { }
    public class DokumentVyjmutiZeSpisu { }
    public class DokumentZmenaZpracovatele { }
    public class DoruceniUprava { }
    public class SouborNovaVerze { }
    public class SouborVlozitKDokumentu { }
    public class SouborVlozitKVypraveni { }
    public class SouborVyjmoutZDokumentu { }
    public class SouborVyjmoutZVypraveni { }
    public class SouborZalozeni { }
    public class SouborZruseni { }
    public class SpisOtevreni { }
    public class SpisVyrizeni { }
    public class SpisZmenaZpracovatele { }
    public class SpisZruseni { }
    public class VypraveniDoruceno { }
    public class VypraveniPredatVypravne { }
    public class VypraveniUprava { }
    public class VypraveniVypraveno { }
    public class VypraveniZalozeni { }
    public class VypraveniZruseni { }
}
