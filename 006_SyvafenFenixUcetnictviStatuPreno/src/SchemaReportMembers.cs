// Members and types of the CSUIS schema classes that the business layer (005) reads and sets and that
// no generated file of this part holds: the report parts it loads and builds (PAP, PKP, PKZ, loans,
// transfers, cash flows), the vMonitor requests and answers, and the conversions between the simple
// types that its callers cast to (a value type of one version read as the same type of another).

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36 {

    [System.SerializableAttribute()]
    public partial class CenaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }

    public partial class PenezniPrijmyVydaje {
        public VykazHlavickaType VykazHlavicka { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("Radek")] public PenezniPrijmyVydajeRadekType[] Radek { get; set; }
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38 {


    [System.SerializableAttribute()]
    public partial class CenaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox39 {

    [System.SerializableAttribute()]
    public partial class CenaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40 {

    [System.SerializableAttribute()]
    public partial class IndikatorXmlType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public bool Value { get; set; }
    }

    public enum MIMETypPrilohyPovolenyType {
        [System.Xml.Serialization.XmlEnumAttribute("application/pdf")] PDF,
        [System.Xml.Serialization.XmlEnumAttribute("image/jpeg")] JPEG,
        [System.Xml.Serialization.XmlEnumAttribute("image/png")] PNG,
    }

    public partial class PrilohaSouborType {
        public MIMETypPrilohyPovolenyType kodMIME { get; set; }
        public string souborJmeno { get; set; }
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox46 {

    public partial class UcetPodrozvahovyType : IdentifikatorType { }

    public partial class UcetPodrozvahovyType1 : IdentifikatorType { }

    public partial class VerejnaZakazkaCisloEvidencniVestnikType : VerejnaZakazkaCisloEvidencniVestnikType1 { }


    [System.SerializableAttribute()]
    public partial class CenaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }

    public partial class Cast15RadekType {
        public IdentifikatorType PolozkaCislo { get; set; }
        public FinancniCastkaType Sloupec01 { get; set; }
        public FinancniCastkaType Sloupec04 { get; set; }
    }

    public partial class Cast16RadekType {
        public IdentifikatorType PolozkaCislo { get; set; }
        public PartnerIdentifikaceType PartnerUcetPodrozvahovy { get; set; }
        public FinancniCastkaType Sloupec01 { get; set; }
        public FinancniCastkaType Sloupec04 { get; set; }
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox50 {


    public partial class Cast2RadekType {
        public PolozkaPAPType PolozkaCislo { get; set; }
        public FinancniCastkaType Sloupec05 { get; set; }
        public FinancniCastkaType Sloupec06 { get; set; }
    }

    public partial class Cast3RadekType {
        public PolozkaPAPType PolozkaCislo { get; set; }
        public FinancniCastkaType Sloupec05 { get; set; }
        public FinancniCastkaType Sloupec06 { get; set; }
    }

    public partial class Cast4RadekType {
        public PolozkaPAPType PolozkaCislo { get; set; }
        public FinancniCastkaType Castka { get; set; }
        public ZmenaTypType1 ZmenaTyp { get; set; }
    }

    public partial class Cast5RadekType {
        public PolozkaPAPType PolozkaCislo { get; set; }
        public FinancniCastkaType Castka { get; set; }
        public ZmenaTypType1 ZmenaTyp { get; set; }
    }

    public partial class Cast6RadekType {
        public PolozkaPAPType PolozkaCislo { get; set; }
        public FinancniCastkaType Castka { get; set; }
        public ZmenaTypType1 ZmenaTyp { get; set; }
    }

    public partial class Cast7RadekType {
        public PolozkaPAPType PolozkaCislo { get; set; }
        public FinancniCastkaType Castka { get; set; }
        public ZmenaTypType1 ZmenaTyp { get; set; }
    }

    public partial class Cast8RadekType {
        public PolozkaPAPType PolozkaCislo { get; set; }
        public FinancniCastkaType Castka { get; set; }
        public ZmenaTypType1 ZmenaTyp { get; set; }
    }

    public partial class VykazTransferyPoskytnute {
        public VykazUcetStatniZaverecnyHlavickaType VykazHlavicka { get; set; }
        public VykazTransferyPoskytnuteTransferyNeinvesticni TransferyNeinvesticni { get; set; }
        public VykazTransferyPoskytnuteTransferyInvesticni TransferyInvesticni { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class VykazTransferyPoskytnuteTransferyNeinvesticni {
        [System.Xml.Serialization.XmlElementAttribute("Obec")] public RadekType2[] Obec { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("DobrovolnySvazekObci")] public RadekType2[] DobrovolnySvazekObci { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class VykazTransferyPoskytnuteTransferyInvesticni {
        [System.Xml.Serialization.XmlElementAttribute("Obec")] public RadekType2[] Obec { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("DobrovolnySvazekObci")] public RadekType2[] DobrovolnySvazekObci { get; set; }
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {

    public partial class ZadankaIdentifikaceType : IdentifikatorType { }

    public partial class PolozkaPKPCast6Type : PolozkaPKPType { }



    public partial class VykazPKZ {
        public VykazHlavickaType VykazHlavicka { get; set; }
        public IdentifikatorType ZadankaIdentifikace { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("VykazRadek")] public VykazPKZVykazRadek[] VykazRadek { get; set; }
    }

    public partial class ZadankaPKZ {
        public DatumType Obdobi { get; set; }
        public DatumType TerminZaslani { get; set; }
        public ZadankaIdentifikaceType ZadankaIdentifikace { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("ZadankaRadek")] public ZadankaRadekType[] ZadankaRadek { get; set; }
    }

    public partial class VykazPrehledUveru {
        public VykazHlavickaType VykazHlavicka { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("Radek")] public Cast1RadekType2[] Radek { get; set; }
    }

    public partial class EnvelopeFooterType {
        public object Processing { get; set; }
        public SignatureType Signature { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class VykazPKZVykazRadek {
        public IdentifikatorType RadekIdentifikace { get; set; }
        public TextType Vysvetleni { get; set; }
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {

    public partial class FinancniCastkaKladnaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }



    public partial class EnvelopeFooterType {
        public object Processing { get; set; }
        public SignatureType Signature { get; set; }
    }



    public partial class SchvalovaniUZVykaz {
        public IndikatorXmlType ZaverkaUcetniMimoradna { get; set; }
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {

    public partial class FinancniCastkaKladnaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class EnvelopeType { }


    [System.SerializableAttribute()]
    public partial class CenaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {

    [System.SerializableAttribute()]
    public partial class VazbaKontrolniType {
        public IdentifikatorType KRKId { get; set; }
        public TextType KontrolaPopis { get; set; }
        public StavKRKType KontrolaStav { get; set; }
        public SubjektICOType LevaStranaIC { get; set; }
        public TextType LevaStranaNazev { get; set; }
        public TextType LevaStranaPopis { get; set; }
        public FinancniCastkaType LevaStranaCastka { get; set; }
        public SubjektICOType PravaStranaIC { get; set; }
        public TextType PravaStranaNazev { get; set; }
        public TextType PravaStranaPopis { get; set; }
        public FinancniCastkaType PravaStranaCastka { get; set; }
        public FinancniCastkaType CastkaRozdil { get; set; }
    }

    public partial class StavKRKOdpovedType {
        public DatumXMLOmezenyRozsahType KontrolaDatum { get; set; }
        public TextType Popis { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("VazbaKontrolni")] public VazbaKontrolniType[] VazbaKontrolni { get; set; }
    }

    public partial class PrehledZpracovaniPozadavekType {
        public DatumVykazType DatumVykaz { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("IC")] public SubjektICOType[] IC { get; set; }
    }

    public partial class SeznamVykazuPozadavekType {
        public DatumVykazType DatumVykaz { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("IC")] public SubjektICOType[] IC { get; set; }
    }

    public partial class StavKRKPrehledPozadavekType {
        public DatumVykazType DatumVykaz { get; set; }
    }

    public partial class StavKRKPozadavekType {
        public DatumVykazType DatumVykaz { get; set; }
        public SubjektICOType IC { get; set; }
    }

    public partial class SeznamZOPozadavekType {
        public SubjektICOType IC { get; set; }
    }

    public partial class StavZpracovaniPozadavekType {
        public MessageIdType1 ZpravaId { get; set; }
    }

    public partial class PrehledZpracovaniOdpovedType {
        [System.Xml.Serialization.XmlElementAttribute("Radek")] public PrehledZpracovaniOdpovedTypeRadek[] Radek { get; set; }
    }

    public partial class SeznamVykazuOdpovedType {
        [System.Xml.Serialization.XmlElementAttribute("Radek")] public SeznamVykazuOdpovedTypeRadek[] Radek { get; set; }
    }

    public partial class SeznamZOOdpovedType {
        [System.Xml.Serialization.XmlElementAttribute("Radek")] public SeznamZOOdpovedTypeRadek[] Radek { get; set; }
    }

    public partial class SeznamPrirazenychUJOdpovedType {
        [System.Xml.Serialization.XmlElementAttribute("UcetniJednotka")] public SeznamPrirazenychUJOdpovedTypeUcetniJednotka[] UcetniJednotka { get; set; }
    }

    public partial class StavKRKPrehledOdpovedType {
        [System.Xml.Serialization.XmlElementAttribute("KRKPrehled")] public KRKPrehledType[] KRKPrehled { get; set; }
    }
}
