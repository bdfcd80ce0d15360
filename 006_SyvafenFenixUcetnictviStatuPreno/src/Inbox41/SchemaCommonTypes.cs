// Types of the CSUIS schemas that the classes of this namespace use and that no file of the
// repository held (the xsd files are not in it). Written from their callers: classes with the
// members that the code calls, and the enumerations of the attributes with their "Specified" flags.
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox41 {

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
    public partial class BankaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class BankaPobockaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class BankaSWIFTkodType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class CastGPolozkaCisloType {
    }

    [System.SerializableAttribute()]
    public partial class CastHPolozkaCisloType {
    }

    [System.SerializableAttribute()]
    public partial class CastObceNazevType {
    }

    [System.SerializableAttribute()]
    public partial class CastObceZkracenyNazevType {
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
    public partial class DICType {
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
    public partial class DatumMezinarodniType {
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
    public partial class DokumentObsahType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class DokumentObsahType1 : TextType {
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
    public partial class EmailType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class FaxTelefonCisloType : IdentifikatorType {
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
    public partial class IdentifikacniCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class IdentifikatorGuidType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class InformaceTextType {
    }

    [System.SerializableAttribute()]
    public partial class IntervalKodType {
    }

    [System.SerializableAttribute()]
    public partial class JazykType {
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
    public partial class KapitolaType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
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
    public partial class KodVykazuPKPType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class KrajNazevType {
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
    public partial class MenaKodVycetType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class MenaType {
    }

    [System.SerializableAttribute()]
    public partial class MernaJednotkaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class MessageIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class MessageIdType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class MestskaCastNazevType {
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
    public partial class NastrojDluhovyType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class NazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class NeziskovaInstituceSluzbaType : TextType {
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
    public partial class ObdobiUcetniType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ObecNazevType {
    }

    [System.SerializableAttribute()]
    public partial class ObecPoverenyUradNazevType {
    }

    [System.SerializableAttribute()]
    public partial class ObecRozsirenaPusobnostNazevType {
    }

    [System.SerializableAttribute()]
    public partial class ObecSouradniceType {
    }

    [System.SerializableAttribute()]
    public partial class ObecZkracenyNazevType {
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
    public partial class OblastNazevType {
    }

    [System.SerializableAttribute()]
    public partial class ObvodPrahaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class ObvodPrahaStatistickyNazevType {
    }

    [System.SerializableAttribute()]
    public partial class OkresNazevType {
    }

    [System.SerializableAttribute()]
    public partial class OperaceTypType {
    }

    [System.SerializableAttribute()]
    public partial class OpravneniType {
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
    public partial class OsobaKontaktniJmenoType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaPrijmeniType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaRodneCisloType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaTitulPredJmenemType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaTitulZaJmenemType {
    }

    [System.SerializableAttribute()]
    public partial class OsobaZamestnaniPostaveniType {
    }

    [System.SerializableAttribute()]
    public partial class OsobniSpotrebaDruhType {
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
    public partial class PolozkaCisloType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaFinType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaPAPType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaPKPCast6Type : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class PolozkaPKPType : IdentifikatorType {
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
    public partial class PolozkaVykazUcetniType : IdentifikatorType {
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
    public partial class Poznamka1Type : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class PoznamkaType : TextType {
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
    public partial class ProgramRozpoctovyType {
    }

    [System.SerializableAttribute()]
    public partial class ProjektDruhType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ProjektDruhType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class RadekCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class RadekCisloType1 : IdentifikatorType {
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
    public partial class RezervaceCislo1Type {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceCisloType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceDruhType {
    }

    [System.SerializableAttribute()]
    public partial class RezervacePolozkaText1Type : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class RezervacePolozkaTextType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class RezervaceTypType {
    }

    [System.SerializableAttribute()]
    public partial class RokType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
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
    public partial class RozpoctoveOpatreniPolozkaTextType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class SchvalovatelJmenoType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class SeverityType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SeznamPrirazenychUJPozadavekType {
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
    public partial class SpravniObvodPrahaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class StatType {
    }

    [System.SerializableAttribute()]
    public partial class StatZkracenyNazevType {
    }

    [System.SerializableAttribute()]
    public partial class StatutarniOrganDruhType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class StavIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class StavJednoduchyType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class StavKRKType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class StavNazevType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class StrukturaPrijmovaVydajovaType {
    }

    [System.SerializableAttribute()]
    public partial class SubjectIdType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SubjectUnitIdType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektICOType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektObchodniJmenoType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektObchodniJmenoZkraceneType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektPlatceDaneEUiDType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektPlatceDaneIDType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektPravniFormaNazevType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektPredmetPodnikaniType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektProvozType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class SubjektVlastnikPodilType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class SymbolSpecificky1Type {
    }

    [System.SerializableAttribute()]
    public partial class SymbolSpecifickyType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class SymbolVariabilni1Type {
    }

    [System.SerializableAttribute()]
    public partial class SymbolVariabilniType : TextType {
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
    public partial class TransactionIdType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class URLType {
    }

    [System.SerializableAttribute()]
    public partial class Ucel1Type {
    }

    [System.SerializableAttribute()]
    public partial class UcelType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class UcetAnalytickyCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class UcetCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class UcetIBANcisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class UcetPodrozvahovyType {
    }

    [System.SerializableAttribute()]
    public partial class UcetPodrozvahovyType1 {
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
    public partial class UcetniJednotkaNazevType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class UcetniJednotkaPravniFormaType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class UcetniJednotkaPredmetCinnostiType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class UcetniJednotkaSidloType : TextType {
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
    public partial class UliceZkracenyNazevType {
    }

    [System.SerializableAttribute()]
    public partial class UpominkaTypType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class UserNameType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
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
    public partial class VerejnaZakazkaCisloEvidencniVestnikType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VerejnaZakazkaCisloEvidencniVestnikType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VerzeType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class VladniInstituceFunkceType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class VlivKodType {
    }

    [System.SerializableAttribute()]
    public partial class VlivKodType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VlivVycetType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class VykazJinyUcetniZaznamZadostIdentifikaceType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class VykazKodType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ZadankaIdentifikaceType {
    }

    [System.SerializableAttribute()]
    public partial class ZahrnutiVyrazeniKodType {
    }

    [System.SerializableAttribute()]
    public partial class ZakazkaVerejnaCisloEvidencni1Type {
    }

    [System.SerializableAttribute()]
    public partial class ZakazkaVerejnaCisloEvidencniType : TextType {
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
    public partial class ZdrojType1 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ZemeKodVycetType : TextType {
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
    public partial class ZnakUcelovy1Type : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class ZnakUcelovyType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ZnamenkoType {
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
    public partial class cetnostType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ciselnikSektorInstitucionalniType {
    }

    [System.SerializableAttribute()]
    public partial class cisloPopisneType {
    }

    [System.SerializableAttribute()]
    public partial class dicType {
    }

    [System.SerializableAttribute()]
    public partial class esaType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class hladinaKodType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class hodnotaKodType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class hodnotaPoradiType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class hscnType {
    }

    [System.SerializableAttribute()]
    public partial class icType {
    }

    [System.SerializableAttribute()]
    public partial class idfType : TextType {
    }

    [System.SerializableAttribute()]
    public enum jazykType {
        cs,
    }

    [System.SerializableAttribute()]
    public partial class jednotkaUcetniDruhType {
    }

    [System.SerializableAttribute()]
    public partial class jednotkaUcetniKonsolidaceType {
    }

    [System.SerializableAttribute()]
    public partial class jednotkaUcetniKonsolidujiciType {
    }

    [System.SerializableAttribute()]
    public partial class jednotkaUzemniStatistickaCisloType {
    }

    [System.SerializableAttribute()]
    public partial class klasifikaceCinnostEkonomickaType {
    }

    [System.SerializableAttribute()]
    public partial class klasifikaceFunkciInstituceVladniType {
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
    public partial class nazevType4 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class nazevType5 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class odmenovaniZpusobType {
    }

    [System.SerializableAttribute()]
    public partial class organizaceAktivniPriznakType {
    }

    [System.SerializableAttribute()]
    public partial class organizaceFormaType {
    }

    [System.SerializableAttribute()]
    public partial class organizaceNazevDlouhyType {
    }

    [System.SerializableAttribute()]
    public partial class partnerObchodniCisloType {
    }

    [System.SerializableAttribute()]
    public partial class partnerObchodniDruhType {
    }

    [System.SerializableAttribute()]
    public partial class partnerObchodniTypType {
    }

    [System.SerializableAttribute()]
    public partial class pocetObyvatelKategorieType {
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
    public partial class popisType1 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastIIIType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastIIIType1 : TextType {
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastIVType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastIVType1 : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastVIIType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class radekCisloCastVIType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class rizeniDruhType {
    }

    [System.SerializableAttribute()]
    public partial class skpKodType {
    }

    [System.SerializableAttribute()]
    public partial class spravaStatniPriznakType {
    }

    [System.SerializableAttribute()]
    public partial class ucetCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class ucetKodType {
    }

    [System.SerializableAttribute()]
    public partial class ucetTypType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ucetType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ucetniJednotkaDruhType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class ucetniJednotkaPoddruhType {
    }

    [System.SerializableAttribute()]
    public partial class vykazCisloType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class vykazTypType : TextType {
    }

    [System.SerializableAttribute()]
    public partial class zdrojFinancovaniType {
    }

    [System.SerializableAttribute()]
    public partial class zemeType {
    }

    [System.SerializableAttribute()]
    public partial class znakUcelovyType : IdentifikatorType {
    }

    [System.SerializableAttribute()]
    public partial class znakUcelovyType1 : IdentifikatorType {
    }

}
