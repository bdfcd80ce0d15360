#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox49 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public class MessageBodyType {
        
        private object itemField;
        
        [System.Xml.Serialization.XmlElementAttribute("VykazFin112SF", typeof(VykazFin112SF), Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazFin212M", typeof(VykazFin212M), Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazFin104OSS", typeof(VykazFin104OSS), Namespace="urn:cz:isvs:micr:schemas:Fin_REF:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazFinSPO", typeof(VykazFinSPO), Namespace="urn:cz:isvs:micr:schemas:Fin_SPO:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazFinSPORIS", typeof(VykazFinSPORIS), Namespace="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")]
        [System.Xml.Serialization.XmlElementAttribute("GarancePoskytnute", typeof(GarancePoskytnute), Namespace="urn:cz:isvs:micr:schemas:GarancePoskytnute:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP10", typeof(VykazPAPDetailP10), Namespace="urn:cz:isvs:micr:schemas:PAP:Cast10:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP11", typeof(VykazPAPDetailP11), Namespace="urn:cz:isvs:micr:schemas:PAP:Cast11:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP12", typeof(VykazPAPDetailP12), Namespace="urn:cz:isvs:micr:schemas:PAP:Cast12:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP13", typeof(VykazPAPDetailP13), Namespace="urn:cz:isvs:micr:schemas:PAP:Cast13:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP14", typeof(VykazPAPDetailP14), Namespace="urn:cz:isvs:micr:schemas:PAP:Cast14:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP15", typeof(VykazPAPDetailP15), Namespace="urn:cz:isvs:micr:schemas:PAP:Cast15:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP16", typeof(VykazPAPDetailP16), Namespace="urn:cz:isvs:micr:schemas:PAP:Cast16:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP17", typeof(VykazPAPDetailP17), Namespace="urn:cz:isvs:micr:schemas:PAP:Cast17:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPSouhrn", typeof(VykazPAPSouhrn), Namespace="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPKPCast1", typeof(VykazPKPCast1), Namespace="urn:cz:isvs:micr:schemas:PKP:Cast1:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPKPCast2", typeof(VykazPKPCast2), Namespace="urn:cz:isvs:micr:schemas:PKP:Cast2:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPKPCast3", typeof(VykazPKPCast3), Namespace="urn:cz:isvs:micr:schemas:PKP:Cast3:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPKPCast4", typeof(VykazPKPCast4), Namespace="urn:cz:isvs:micr:schemas:PKP:Cast4:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPKPCast5", typeof(VykazPKPCast5), Namespace="urn:cz:isvs:micr:schemas:PKP:Cast5:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPKPCast6", typeof(VykazPKPCast6), Namespace="urn:cz:isvs:micr:schemas:PKP:Cast6:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPKZ", typeof(VykazPKZ), Namespace="urn:cz:isvs:micr:schemas:PKZ:v1")]
        [System.Xml.Serialization.XmlElementAttribute("ZadankaPKZ", typeof(ZadankaPKZ), Namespace="urn:cz:isvs:micr:schemas:PKZ:v1")]
        [System.Xml.Serialization.XmlElementAttribute("PenezniPrijmyVydaje", typeof(PenezniPrijmyVydaje), Namespace="urn:cz:isvs:micr:schemas:PenezniPrijmyVydaje:v1")]
        [System.Xml.Serialization.XmlElementAttribute("PenezniTokyVlastniKapital", typeof(PenezniTokyVlastniKapital), Namespace="urn:cz:isvs:micr:schemas:PenezniToky:v1")]
        [System.Xml.Serialization.XmlElementAttribute("PenezniTokyVyhlaska503", typeof(PenezniTokyVyhlaska503), Namespace="urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazTransferyPoskytnute", typeof(VykazTransferyPoskytnute), Namespace="urn:cz:isvs:micr:schemas:PoskytnuteTransfery:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPrehledUveru", typeof(VykazPrehledUveru), Namespace="urn:cz:isvs:micr:schemas:PrehledUveru:v1")]
        [System.Xml.Serialization.XmlElementAttribute("ProjektyPartnerstvi", typeof(ProjektyPartnerstvi), Namespace="urn:cz:isvs:micr:schemas:ProjektyPartnerstvi:v1")]
        [System.Xml.Serialization.XmlElementAttribute("Rozvaha", typeof(Rozvaha), Namespace="urn:cz:isvs:micr:schemas:Rozvaha:v1")]
        [System.Xml.Serialization.XmlElementAttribute("RozvahaVyhlaska503", typeof(RozvahaVyhlaska503), Namespace="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")]
        [System.Xml.Serialization.XmlElementAttribute("SchvalovaniUZ", typeof(SchvalovaniUZ), Namespace="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")]
        [System.Xml.Serialization.XmlElementAttribute("MajetekDisponibilniSoupis", typeof(MajetekDisponibilniSoupis), Namespace="urn:cz:isvs:micr:schemas:SoupisDisponibilnihoMajetku:v1")]
        [System.Xml.Serialization.XmlElementAttribute("ProstredkyPenezniSoupis", typeof(ProstredkyPenezniSoupis), Namespace="urn:cz:isvs:micr:schemas:SoupisPeneznichProstredku:v1")]
        [System.Xml.Serialization.XmlElementAttribute("UcetniZaverkaPriloha", typeof(UcetniZaverkaPriloha), Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
        [System.Xml.Serialization.XmlElementAttribute("UcetniZaverkaPrilohaVyhlaska503", typeof(UcetniZaverkaPrilohaVyhlaska503), Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
        [System.Xml.Serialization.XmlElementAttribute("UpominkaZaznamUcetni", typeof(UpominkaZaznamUcetni), Namespace="urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazZiskuAztrat", typeof(VykazZiskuAztrat), Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztrat:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazZiskuAztratVyhlaska503", typeof(VykazZiskuAztratVyhlaska503), Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazVysvetleniSkutecnosti", typeof(VykazVysvetleniSkutecnosti), Namespace="urn:cz:isvs:micr:schemas:VysvetleniSkutecnosti:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazZAM104", typeof(VykazZAM104), Namespace="urn:cz:isvs:micr:schemas:ZAM_1_04:v1")]
        [System.Xml.Serialization.XmlElementAttribute("Informace", typeof(InformaceType))]
        [System.Xml.Serialization.XmlElementAttribute("Pozadavek", typeof(PozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamUJDKCS", typeof(SeznamUJDKCS), Namespace="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")]
        public object Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
    }
}

#pragma warning restore 1591
