// Types of the CSUIS schemas that the classes of this namespace use and that no file of the
// repository held (the xsd files are not in it). Written from their callers: classes with the
// members that the code calls, and the enumerations of the attributes with their "Specified" flags.
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38 {

    [System.SerializableAttribute()]
    public partial class AdresaTextType {
    }

    [System.SerializableAttribute()]
    public partial class AktivaPodminenaDlouhodobaOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class AktivaPodminenaKratkodobaOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class AplikaceHlavickaCisloType {
    }

    [System.SerializableAttribute()]
    public partial class AplikaceHlavickaRokType {
    }

    [System.SerializableAttribute()]
    public partial class BankaKodType {
    }

    [System.SerializableAttribute()]
    public partial class BankaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class BankaPobockaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class BankaSWIFTkodType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class CastGPolozkaCisloType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class CastHPolozkaCisloType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class CastObceKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class CastObceNazevType {
    }

    [System.SerializableAttribute()]
    public partial class CastObcePredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class CastObceZkracenyNazevType {
    }

    [System.SerializableAttribute()]
    public partial class CastkaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class CinnostEkonomickaNACENazevType {
    }

    [System.SerializableAttribute()]
    public partial class CisloDomovniHodnotaType {
    }

    [System.SerializableAttribute()]
    public partial class CisloJednaciType {
    }

    [System.SerializableAttribute()]
    public partial class CizinecRodneCisloType {
    }

    [System.SerializableAttribute()]
    public partial class ComponentNameType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class DKCSTypType {
    }

    [System.SerializableAttribute()]
    public partial class DataKmenovaRozpoctovaNazev20Type {
    }

    [System.SerializableAttribute()]
    public partial class DataKmenovaRozpoctovaPopis255Type {
    }

    [System.SerializableAttribute()]
    public partial class DataKmenovaRozpoctovaPopis60Type {
    }

    [System.SerializableAttribute()]
    public partial class DatumCasType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public System.DateTime Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class DatumMezinarodniType {
    }

    [System.SerializableAttribute()]
    public partial class DatumSestaveniType {
        [System.Xml.Serialization.XmlTextAttribute(DataType="date")]
        public System.DateTime Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class DatumType {
        [System.Xml.Serialization.XmlTextAttribute(DataType="date")]
        public System.DateTime Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class DatumVykazType {
        [System.Xml.Serialization.XmlTextAttribute(DataType="date")]
        public System.DateTime Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class DatumXMLOmezenyRozsahType : DatumXMLType {
    }

    [System.SerializableAttribute()]
    public partial class DatumXMLType : DatumType {
    }

    [System.SerializableAttribute()]
    public partial class DobrovolnySvazekObciClenType {
    }

    [System.SerializableAttribute()]
    public partial class DokladDatumType {
    }

    [System.SerializableAttribute()]
    public partial class DokladDruhType {
    }

    [System.SerializableAttribute()]
    public partial class DokladInterniType {
    }

    [System.SerializableAttribute()]
    public partial class DokladOpravnyCisloType {
    }

    [System.SerializableAttribute()]
    public partial class DokladPuvodniCislo1Type {
    }

    [System.SerializableAttribute()]
    public partial class DokladPuvodniCisloType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class DokladStatusType {
    }

    [System.SerializableAttribute()]
    public partial class DokladTextType {
    }

    [System.SerializableAttribute()]
    public partial class DokladUradVydaniType {
    }

    [System.SerializableAttribute()]
    public partial class DokumentNazevType {
    }

    [System.SerializableAttribute()]
    public partial class DokumentObsahTextType {
    }

    [System.SerializableAttribute()]
    public partial class DokumentObsahType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class DokumentPopisType {
    }

    [System.SerializableAttribute()]
    public partial class DruhReportuType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class EdsSmvsAkce1Type {
    }

    [System.SerializableAttribute()]
    public partial class EdsSmvsAkceType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class EdsSmvsDokladCislo1Type {
    }

    [System.SerializableAttribute()]
    public partial class EdsSmvsDokladCisloType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class EkonomickaCinnostKodType {
    }

    [System.SerializableAttribute()]
    public partial class EkonomickaCinnostNACEKodType {
    }

    [System.SerializableAttribute()]
    public partial class EnvelopeType {
    }

    [System.SerializableAttribute()]
    public partial class FinancniCastkaRadType : PocetType {
    }

    [System.SerializableAttribute()]
    public partial class FinancniCastkaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class FinancniUradKodType {
    }

    [System.SerializableAttribute()]
    public partial class FinancovaniNastrojType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class FinancovaniProgramoveType {
    }

    [System.SerializableAttribute()]
    public partial class FinancovaniZdrojType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class GrafikaType : BinarniDataType {
    }

    [System.SerializableAttribute()]
    public partial class HodnotaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class IdentifikacniCisloType {
    }

    [System.SerializableAttribute()]
    public partial class IdentifikatorGuidType {
    }

    [System.SerializableAttribute()]
    public partial class InformaceTextType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class InformaceType {
    }

    [System.SerializableAttribute()]
    public partial class InstitucionalniSektorKodType {
    }

    [System.SerializableAttribute()]
    public partial class IntervalKodType {
    }

    [System.SerializableAttribute()]
    public partial class JazykKodType {
    }

    [System.SerializableAttribute()]
    public partial class JazykType {
    }

    [System.SerializableAttribute()]
    public partial class JedinecnyIdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class JednotkaUzemni1Type {
    }

    [System.SerializableAttribute()]
    public partial class JednotkaUzemniType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class JednotkaZaznamova1Type {
    }

    [System.SerializableAttribute()]
    public partial class JednotkaZaznamovaType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class JednotkyUcetniPrehledType {
    }

    [System.SerializableAttribute()]
    public partial class KapitalVlastniSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class KapitolaType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class KapitolaType1 : PocetType {
    }

    [System.SerializableAttribute()]
    public partial class KatastrKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class KatastrNazevType {
    }

    [System.SerializableAttribute()]
    public partial class KatastrSouradniceType {
    }

    [System.SerializableAttribute()]
    public partial class KlicTridiciType {
    }

    [System.SerializableAttribute()]
    public partial class KodVykazuPKPType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class KrajNazevType {
    }

    [System.SerializableAttribute()]
    public partial class KrajNutsKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class KrajPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class MajetekDisponibilniSoupis {
    }

    [System.SerializableAttribute()]
    public partial class MajetekHmotnyDlouhodobyDrobnyJinyType {
    }

    [System.SerializableAttribute()]
    public partial class MajetekJednotkaUcetniSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class MajetekNehmotnyDlouhodobyDrobnyJinyType {
    }

    [System.SerializableAttribute()]
    public partial class MajetekOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class MenaKodType {
    }

    [System.SerializableAttribute()]
    public partial class MenaKodVycetType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class MenaType {
    }

    [System.SerializableAttribute()]
    public partial class MernaJednotkaKodType {
    }

    [System.SerializableAttribute()]
    public partial class MernaJednotkaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class MessageIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class MessageType {
    }

    [System.SerializableAttribute()]
    public partial class MestskaCastKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class MestskaCastNazevType {
    }

    [System.SerializableAttribute()]
    public partial class MestskaCastPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class MistoFinancniTypType {
    }

    [System.SerializableAttribute()]
    public partial class MistoFinancniType {
    }

    [System.SerializableAttribute()]
    public partial class ModulType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ModuleType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class NarokDruhType {
    }

    [System.SerializableAttribute()]
    public partial class NastrojDluhovyType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class NazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class NeziskovaInstituceSluzbaKodType {
    }

    [System.SerializableAttribute()]
    public partial class NeziskovaInstituceSluzbaType {
    }

    [System.SerializableAttribute()]
    public partial class NumerickaHodnotaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class NutsAgregaceType {
    }

    [System.SerializableAttribute()]
    public partial class NutsKodVycetType {
    }

    [System.SerializableAttribute()]
    public partial class NutsType {
    }

    [System.SerializableAttribute()]
    public partial class ObdobiSledovaneDobaType {
    }

    [System.SerializableAttribute()]
    public partial class ObdobiType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ObdobiUcetniType {
    }

    [System.SerializableAttribute()]
    public partial class ObecKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecNazevType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPoverenyUradKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPoverenyUradNazevType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPoverenyUradNazevZkracenyType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPoverenyUradStatistickyKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecRozsirenaPusobnostKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecRozsirenaPusobnostNazevType {
    }

    [System.SerializableAttribute()]
    public partial class ObecRozsirenaPusobnostNazevZkracenyType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecRozsirenaPusobnostStatistickyKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObecSouradniceType {
    }

    [System.SerializableAttribute()]
    public partial class ObecZkracenyNazevType {
    }

    [System.SerializableAttribute()]
    public partial class ObjektAdresaPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObjektCisloEvidencniType {
    }

    [System.SerializableAttribute()]
    public partial class ObjektCisloOrientacniType {
    }

    [System.SerializableAttribute()]
    public partial class ObjektCisloPopisneType {
    }

    [System.SerializableAttribute()]
    public partial class ObjektPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class OblastNazevType {
    }

    [System.SerializableAttribute()]
    public partial class OblastNutsKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class OblastPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObrazType : BinarniDataType {
    }

    [System.SerializableAttribute()]
    public partial class ObvodPrahaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class ObvodPrahaPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ObvodPrahaStatistickyNazevType {
    }

    [System.SerializableAttribute()]
    public partial class ObvodPrahaStatistickyNutsKodType {
    }

    [System.SerializableAttribute()]
    public partial class OkresKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class OkresNazevType {
    }

    [System.SerializableAttribute()]
    public partial class OkresNutsKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class OperaceTypType {
    }

    [System.SerializableAttribute()]
    public partial class OpravneniType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class OrganizaceInkasujiciUcetBankaKod1Type {
    }

    [System.SerializableAttribute()]
    public partial class OrganizaceInkasujiciUcetBankaKodType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class OrganizaceInkasujiciUcetBankovniCislo1Type {
    }

    [System.SerializableAttribute()]
    public partial class OrganizaceInkasujiciUcetBankovniCisloType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class OrganizaceNazevType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class OrganizacePlatceDPHIndikatorType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaDiagnozaKodType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaDiagnozaPlnyNazevType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaDiagnozaType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaDokladIDType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaJazykZnalostNazevType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaJmenoType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaKontaktniJmenoType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class OsobaPrijmeniType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaRodneCisloType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaSpotrebaKodType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaTitulPredJmenemType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaTitulZaJmenemType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaZamestnaniKodType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaZamestnaniPostaveniKodType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaZamestnaniPostaveniType {
    }

    [System.SerializableAttribute()]
    public partial class OsobniSpotrebaDruhType {
    }

    [System.SerializableAttribute()]
    public partial class PSCType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ParagrafRozpoctovaSkladbaType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ParagrafType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ParcelaIDType {
    }

    [System.SerializableAttribute()]
    public partial class ParcelaSouradniceType {
    }

    [System.SerializableAttribute()]
    public partial class PartnerNerezidentVycetType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PasivaPodminenaDlouhodobaOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class PasivaPodminenaKratkodobaOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class PenezniPrijmyVydaje {
    }

    [System.SerializableAttribute()]
    public partial class PenezniTokyVlastniKapital {
    }

    [System.SerializableAttribute()]
    public partial class PenezniTokyVyhlaska503 {
    }

    [System.SerializableAttribute()]
    public partial class PersonIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PlatbaKonstantniSymbolType {
    }

    [System.SerializableAttribute()]
    public partial class PlatbaSpecifickySymbolType {
    }

    [System.SerializableAttribute()]
    public partial class PlatbaVariabilniSymbolType {
    }

    [System.SerializableAttribute()]
    public partial class PocetType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute(DataType="integer")]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PodilProcentoType : ProcentoType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyDlouhodobeVztahProstredkyEUType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyKratkodobeVztahProstredkyEUType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDalsiSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeRizeniType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeSmlouvyJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeUzivaniMajetkuJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeZdrojeJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeRizeniType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeSmlouvyJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeUzivaniMajetkuJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeZdrojeJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneUzivaniMajetkuJineSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyVyrazeneType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyZavazkyOdepsaneSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaFinType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PolozkaPAPType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PolozkaPKPCast6Type : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaPKPType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PolozkaPopisType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaRozpoctovaSkladbaType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaRozpoctovaType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaVykazUcetniType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class Popis1Type : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PopisType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class PostaDodaciNazevType {
    }

    [System.SerializableAttribute()]
    public partial class PostaDodaciZkracenyNazevType {
    }

    [System.SerializableAttribute()]
    public partial class PostaProvozovnaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class PozemekBonitaKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class Poznamka1Type : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PoznamkaType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class PracovniPomerDruhKodType {
    }

    [System.SerializableAttribute()]
    public partial class PracovniPomerDruhType {
    }

    [System.SerializableAttribute()]
    public partial class PracovnikKapitolaType {
    }

    [System.SerializableAttribute()]
    public partial class PracovnikOrganizacniSlozkaStatuType {
    }

    [System.SerializableAttribute()]
    public partial class PravniPredpisCitaceType {
    }

    [System.SerializableAttribute()]
    public partial class PrijmeniBazeType {
    }

    [System.SerializableAttribute()]
    public partial class ProdukceCPAKodType {
    }

    [System.SerializableAttribute()]
    public partial class ProdukceKodType {
    }

    [System.SerializableAttribute()]
    public partial class ProgramRozpoctovyType {
    }

    [System.SerializableAttribute()]
    public partial class ProjektDruhType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ProjektyPartnerstvi {
    }

    [System.SerializableAttribute()]
    public partial class ProstredkyPenezniSoupis {
    }

    [System.SerializableAttribute()]
    public partial class RadekCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class RadekCisloType2 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class RadekIdentifikaceType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class RadkaFinancniType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaSloupecType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceCislo1Type : RezervaceCisloType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceDruhType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceOdpovedType {
    }

    [System.SerializableAttribute()]
    public partial class RezervacePolozkaText1Type : RezervacePolozkaTextType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceTypType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceZmenaOdpovedType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceZmenaType {
    }

    [System.SerializableAttribute()]
    public partial class RokType : PocetType {
    }

    [System.SerializableAttribute()]
    public partial class RokType1 : PocetType {
    }

    [System.SerializableAttribute()]
    public partial class RozhodnutiType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class RozpocetDruhType {
    }

    [System.SerializableAttribute()]
    public partial class RozpoctoveOpatreniCisloSystemZdrojovyType {
    }

    [System.SerializableAttribute()]
    public partial class RozpoctoveOpatreniCisloType {
    }

    [System.SerializableAttribute()]
    public partial class RozpoctoveOpatreniPolozkaCisloType {
    }

    [System.SerializableAttribute()]
    public partial class RozpoctoveOpatreniPolozkaTextType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class Rozvaha {
    }

    [System.SerializableAttribute()]
    public partial class RozvahaVyhlaska503 {
    }

    [System.SerializableAttribute()]
    public partial class SchvalovaniUZ {
    }

    [System.SerializableAttribute()]
    public partial class SchvalovatelJmenoType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class SchvalovatelOrganType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class SeverityType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SeznamPrirazenychUJPozadavekType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class SmlouvaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class SmlouvaPopisType {
    }

    [System.SerializableAttribute()]
    public partial class SpisCisloJednaciType {
    }

    [System.SerializableAttribute()]
    public partial class SpoluvlastnikType {
    }

    [System.SerializableAttribute()]
    public partial class SpravniObvodPrahaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class SpravniObvodPrahaPredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class StatKodOmezenyType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class StatKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class StatType {
    }

    [System.SerializableAttribute()]
    public partial class StatZkracenyNazevType {
    }

    [System.SerializableAttribute()]
    public partial class StatutarniOrganDruhType {
    }

    [System.SerializableAttribute()]
    public partial class StavIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class StavJednoduchyType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class StavKRKType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class StavNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class StrukturaPrijmovaVydajovaType {
    }

    [System.SerializableAttribute()]
    public partial class SubjectIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SubjectUnitIdType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektICOType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektKategorieKodType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektObchodniJmenoType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektObchodniJmenoZkraceneType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektPlatceDaneEUiDType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektPlatceDaneIDType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektPravniFormaKodType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektPravniFormaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektPredmetPodnikaniType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektProvozType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektUradRegistraceKodType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektVlastnikPodilType {
    }

    [System.SerializableAttribute()]
    public partial class SymbolSpecificky1Type : SymbolSpecifickyType {
    }

    [System.SerializableAttribute()]
    public partial class SymbolVariabilni1Type : SymbolVariabilniType {
    }

    [System.SerializableAttribute()]
    public partial class SynchronizaceDruhType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class TextDoprovodnyType {
    }

    [System.SerializableAttribute()]
    public partial class TextType1 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class TransactionIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class TypDatoveZpravyType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class URLType {
    }

    [System.SerializableAttribute()]
    public partial class Ucel1Type : UcelType {
    }

    [System.SerializableAttribute()]
    public partial class UcetAnalytickyCisloType {
    }

    [System.SerializableAttribute()]
    public partial class UcetCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class UcetIBANcisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class UcetPodrozvahovyType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class UcetPodrozvahovyType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class UcetStranaDALType {
    }

    [System.SerializableAttribute()]
    public partial class UcetStranaMDType {
    }

    [System.SerializableAttribute()]
    public partial class UcetSyntetickyCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class UcetVyrovnavaciSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class UcetVyrovnavaciUctyPodrozvahoveType {
    }

    [System.SerializableAttribute()]
    public partial class UcetniJednotkaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class UcetniJednotkaPravniFormaType {
    }

    [System.SerializableAttribute()]
    public partial class UcetniJednotkaPredmetCinnostiType {
    }

    [System.SerializableAttribute()]
    public partial class UcetniJednotkaSidloType {
    }

    [System.SerializableAttribute()]
    public partial class UhradyPohledavekPodmineneDlouhodobeType {
    }

    [System.SerializableAttribute()]
    public partial class UhradyPohledavekPodmineneKratkodobeType {
    }

    [System.SerializableAttribute()]
    public partial class UkazatelZavaznyTypType {
    }

    [System.SerializableAttribute()]
    public partial class UkazatelZavaznyType {
    }

    [System.SerializableAttribute()]
    public partial class UliceNazevType {
    }

    [System.SerializableAttribute()]
    public partial class UlicePredavaciKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class UliceZkracenyNazevType {
    }

    [System.SerializableAttribute()]
    public partial class UserNameType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class VMonitorTyp {
    }

    [System.SerializableAttribute()]
    public partial class VerejnaZakazkaCisloEvidencniEtrzisteType {
    }

    [System.SerializableAttribute()]
    public partial class VerejnaZakazkaCisloEvidencniNENType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VerejnaZakazkaCisloEvidencniProfilType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VerejnaZakazkaCisloEvidencniVestnikType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class VerzeType {
    }

    [System.SerializableAttribute()]
    public partial class VideoType : BinarniDataType {
    }

    [System.SerializableAttribute()]
    public partial class VladniInstituceFunkceKodType {
    }

    [System.SerializableAttribute()]
    public partial class VladniInstituceFunkceType {
    }

    [System.SerializableAttribute()]
    public partial class VlivKodType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VlivKodType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VlivVycetType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VykazJinyUcetniZaznamZadostIdentifikaceType {
    }

    [System.SerializableAttribute()]
    public partial class VykazKodType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPDetailP10Radek {
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPDetailP11 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPDetailP12 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPDetailP13 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPDetailP14 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPDetailP15 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPDetailP16 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPDetailP17 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPAPSouhrn {
    }

    [System.SerializableAttribute()]
    public partial class VykazPKPCast1 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPKPCast2 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPKPCast3 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPKPCast4 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPKPCast5 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPKPCast6 {
    }

    [System.SerializableAttribute()]
    public partial class VykazPKZ {
    }

    [System.SerializableAttribute()]
    public partial class VysledekHospodareniType {
    }

    [System.SerializableAttribute()]
    public partial class VzdelaniJednoduchyKodType {
    }

    [System.SerializableAttribute()]
    public partial class VzdelaniKodType {
    }

    [System.SerializableAttribute()]
    public partial class ZadankaIdentifikaceType {
    }

    [System.SerializableAttribute()]
    public partial class ZadankaPKZ {
    }

    [System.SerializableAttribute()]
    public partial class ZahrnutiVyrazeniKodType {
    }

    [System.SerializableAttribute()]
    public partial class ZakazkaVerejnaCisloEvidencni1Type : ZakazkaVerejnaCisloEvidencniType {
    }

    [System.SerializableAttribute()]
    public partial class ZakladniSidelniJednotkaKodType : KodType {
    }

    [System.SerializableAttribute()]
    public partial class ZakladniSidelniJednotkaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class ZakladniSidelniJednotkaSouradniceType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDalsiSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeLeasingType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeMajetekCiziJineType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeMajetekCiziVypujckaType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobePredpisyPravniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeRizeniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeSmlouvyJineType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeZahraniciType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeZajisteniPoskytnutaType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeLeasingType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeMajetekCiziJineType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeMajetekCiziSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeMajetekCiziVypujckaType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobePredpisyPravniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeRizeniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeSmlouvyJineType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeZahraniciType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeZajisteniPoskytnutaType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyVyrazeneType {
    }

    [System.SerializableAttribute()]
    public partial class ZaznamFinancniText60Type : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ZaznamTypType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZaznamUcetniJinyPartnerNazevType {
    }

    [System.SerializableAttribute()]
    public partial class ZdrojType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZemeKodVycetType {
    }

    [System.SerializableAttribute()]
    public partial class ZmenaTypType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZmenaTypType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZmenaTypType2 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZnakUcelovy1Type : ZnakUcelovyType {
    }

    [System.SerializableAttribute()]
    public partial class ZnamenkoType {
    }

    [System.SerializableAttribute()]
    public partial class ZobrazitHromadneZpravyType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ZodpovednaOsobaTypType {
    }

    [System.SerializableAttribute()]
    public partial class ZpracovaniHlaseniType {
    }

    [System.SerializableAttribute()]
    public partial class ZpracovaniVysledekIDType {
    }

    [System.SerializableAttribute()]
    public partial class ZpracovaniVysledekTextType {
    }

    [System.SerializableAttribute()]
    public partial class ZpracovaniVysledekTypType {
    }

    [System.SerializableAttribute()]
    public partial class ZpravaNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ZpravaStatusType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ZpravaTestType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ZvukType : BinarniDataType {
    }

    [System.SerializableAttribute()]
    public partial class cetnostType {
    }

    [System.SerializableAttribute()]
    public partial class ciselnikSektorInstitucionalniType {
    }

    [System.SerializableAttribute()]
    public partial class cisloPopisneType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class dicType {
    }

    [System.SerializableAttribute()]
    public partial class esaType {
    }

    [System.SerializableAttribute()]
    public partial class fondyKapitaloveOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class fondyPojisteniZdravotniVerejneType {
    }

    [System.SerializableAttribute()]
    public partial class fondyZiskOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class hladinaKodType {
    }

    [System.SerializableAttribute()]
    public partial class hodnotaKodType {
    }

    [System.SerializableAttribute()]
    public partial class hodnotaPoradiType {
    }

    [System.SerializableAttribute()]
    public partial class hscnType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class icType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class idfType {
    }

    [System.SerializableAttribute()]
    public enum jazykType {
        cs,
    }

    [System.SerializableAttribute()]
    public partial class jednotkaUcetniDruhType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class jednotkaUcetniKonsolidaceType {
    }

    [System.SerializableAttribute()]
    public partial class jednotkaUcetniKonsolidujiciType {
    }

    [System.SerializableAttribute()]
    public partial class jednotkaUzemniStatistickaCisloType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class jmeniZakladniType {
    }

    [System.SerializableAttribute()]
    public partial class klasifikaceCinnostEkonomickaType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class klasifikaceFunkciInstituceVladniType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class konsolidaceMetodaType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType1 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType2 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType3 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class odmenovaniZpusobType {
    }

    [System.SerializableAttribute()]
    public partial class organizaceAktivniPriznakType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class organizaceFormaType {
    }

    [System.SerializableAttribute()]
    public partial class organizaceNazevDlouhyType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class partnerObchodniCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class partnerObchodniDruhType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class partnerObchodniTypType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class pocetObyvatelKategorieType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class pohledavkyOdepsaneOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class pohledavkyOdepsanePojistneDluzneType {
    }

    [System.SerializableAttribute()]
    public partial class pohledavkyOdepsaneSankcePojisteniZdravotniVerejneType {
    }

    [System.SerializableAttribute()]
    public partial class popisType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class prijmyType {
    }

    [System.SerializableAttribute()]
    public partial class prostredkyPenezniFondyType {
    }

    [System.SerializableAttribute()]
    public partial class prostredkyPenezniStavOkamzikSestaveniDenRozvahovyType {
    }

    [System.SerializableAttribute()]
    public partial class prostredkyPenezniStavPocatekType {
    }

    [System.SerializableAttribute()]
    public partial class prostredkyPenezniZmenaStavuType {
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastIIIType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastIIIType1 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastIVType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastVIIType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastVIType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class rizeniDruhType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class rozdilyOcenovaciType {
    }

    [System.SerializableAttribute()]
    public partial class skpKodType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class spravaStatniPriznakType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ucetCisloType {
    }

    [System.SerializableAttribute()]
    public partial class ucetKodType {
    }

    [System.SerializableAttribute()]
    public partial class ucetTypType {
    }

    [System.SerializableAttribute()]
    public partial class ucetType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ucetniJednotkaDruhType {
    }

    [System.SerializableAttribute()]
    public partial class ucetniJednotkaPoddruhType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class vydajeType {
    }

    [System.SerializableAttribute()]
    public partial class vykazCisloType {
    }

    [System.SerializableAttribute()]
    public partial class vykazTypType {
    }

    [System.SerializableAttribute()]
    public partial class zdrojFinancovaniType {
    }

    [System.SerializableAttribute()]
    public partial class zemeType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class znakUcelovyType : IdentifikatorType {
    }

}
