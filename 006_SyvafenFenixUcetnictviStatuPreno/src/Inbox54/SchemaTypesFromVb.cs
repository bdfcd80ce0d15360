// Classes of the CSUIS schemas that the business code builds in this version and that no C# file
// held; the business part keeps the same generated classes in Visual Basic (the comment names the
// file), and they are written here in C# with their serialization attributes.
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {

    // From 005_SyvafenFenixUcetnictviStatuPreno/src/Inbox/InboxWebService.vb
    [System.SerializableAttribute()]
    public partial class JednotkyUcetniPrehledRadekType {
        public PartnerIdentifikaceType PartnerIdentifikace { get; set; }

        public PodilProcentoType VlivProcentni { get; set; }

        public PodilProcentoType VlivProcentniNeprimy { get; set; }

        public VlivKodType1 VlivKod { get; set; }

        public FinancniCastkaType AktivaNetto { get; set; }

        public FinancniCastkaType ZdrojeCizi { get; set; }

        public FinancniCastkaType NakladyCelkove { get; set; }

        public FinancniCastkaType VynosyCelkove { get; set; }

        public IndikatorXmlType ZaverkaUcetniKonsolidovana { get; set; }

        public PodilProcentoType KapitalZakladniPodil { get; set; }

        public PodilProcentoType KapitalZakladniPodilNeprimy { get; set; }

        public FinancniCastkaType PohledavkyVyznamnostHladina { get; set; }

        public FinancniCastkaType ZavazkyVyznamnostHladina { get; set; }

    }

    // From 005_SyvafenFenixUcetnictviStatuPreno/src/vMon/Reference.CoreAndPapDetailTypes.vb
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")]
    public partial class JednotkyUcetniPrehledType {
        public FinancniCastkaType PohledavkyVyznamnostHladina { get; set; }

        public FinancniCastkaType ZavazkyVyznamnostHladina { get; set; }

        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public JednotkyUcetniPrehledRadekType[] JednotkyUcetni { get; set; }

    }

    // From 005_SyvafenFenixUcetnictviStatuPreno/src/vMon/Reference.RezervaceAndRozpoctoveOpatreni.vb
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public partial class MessageFooterType {
        [System.Xml.Serialization.XmlElementAttribute("Signature", Namespace="http://www.w3.org/2000/09/xmldsig#")]
        public SignatureType[] Signature { get; set; }

        [System.Xml.Serialization.XmlArrayItemAttribute("Priloha", IsNullable=false)]
        public PrilohaType[] Prilohy { get; set; }

    }

    // From 005_SyvafenFenixUcetnictviStatuPreno/src/vMon/vMonvykazPAP3.Designer.vb
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PenezniToky:v1")]
    public partial class PenezniTokyVlastniKapital {
        public VykazHlavickaType VykazHlavicka { get; set; }

        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public PenezniTokyRadekType[] PenezniToky { get; set; }

        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public KapitalVlastniRadekType[] ZmenyVlastnihoKapitalu { get; set; }

    }

    // From 005_SyvafenFenixUcetnictviStatuPreno/src/vMon/Reference.CoreAndPapDetailTypes.vb
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")]
    public partial class SpoluvlastnikType {
        public PartnerIdentifikaceType PartnerIdentifikace { get; set; }

        public PartnerIdentifikaceType SpoluvlastnikIdentifikace { get; set; }

        public PodilProcentoType VlivProcentni { get; set; }

        public PodilProcentoType KapitalZakladniPodil { get; set; }

    }
}
