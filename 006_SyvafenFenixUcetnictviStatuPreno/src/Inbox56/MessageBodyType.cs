using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {
    [Serializable]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    [XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public class MessageBodyType {
        private object itemField;

        [XmlElement("VykazFin112SF", typeof(VykazFin112SF), Namespace = "urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
        [XmlElement("VykazFin212M2026", typeof(VykazFin212M2026), Namespace = "urn:cz:isvs:micr:schemas:Fin_2_12_m2026:v56")]
        [XmlElement("VykazFin212M", typeof(VykazFin212M), Namespace = "urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
        [XmlElement("VykazFin104OSS", typeof(VykazFin104OSS), Namespace = "urn:cz:isvs:micr:schemas:Fin_REF:v1")]
        [XmlElement("VykazFinSPO", typeof(VykazFinSPO), Namespace = "urn:cz:isvs:micr:schemas:Fin_SPO:v1")]
        [XmlElement("VykazFinSPORIS", typeof(VykazFinSPORIS), Namespace = "urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")]
        [XmlElement("GarancePoskytnute", typeof(GarancePoskytnute), Namespace = "urn:cz:isvs:micr:schemas:GarancePoskytnute:v1")]
        [XmlElement("VykazPAPDetailP10", typeof(VykazPAPDetailP10), Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast10:v1")]
        [XmlElement("VykazPAPDetailP11", typeof(VykazPAPDetailP11), Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast11:v1")]
        [XmlElement("VykazPAPDetailP12", typeof(VykazPAPDetailP12), Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast12:v1")]
        [XmlElement("VykazPAPDetailP13", typeof(VykazPAPDetailP13), Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast13:v1")]
        [XmlElement("VykazPAPDetailP14", typeof(VykazPAPDetailP14), Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast14:v1")]
        [XmlElement("VykazPAPDetailP15", typeof(VykazPAPDetailP15), Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast15:v1")]
        [XmlElement("VykazPAPDetailP16", typeof(VykazPAPDetailP16), Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast16:v1")]
        [XmlElement("VykazPAPSouhrn", typeof(VykazPAPSouhrn), Namespace = "urn:cz:isvs:micr:schemas:PAP:Prehled:v1")]
        [XmlElement("VykazPKPCast1", typeof(VykazPKPCast1), Namespace = "urn:cz:isvs:micr:schemas:PKP:Cast1:v1")]
        [XmlElement("VykazPKPCast2", typeof(VykazPKPCast2), Namespace = "urn:cz:isvs:micr:schemas:PKP:Cast2:v1")]
        [XmlElement("VykazPKPCast3", typeof(VykazPKPCast3), Namespace = "urn:cz:isvs:micr:schemas:PKP:Cast3:v1")]
        [XmlElement("VykazPKPCast4", typeof(VykazPKPCast4), Namespace = "urn:cz:isvs:micr:schemas:PKP:Cast4:v1")]
        [XmlElement("VykazPKPCast5", typeof(VykazPKPCast5), Namespace = "urn:cz:isvs:micr:schemas:PKP:Cast5:v1")]
        [XmlElement("VykazPKPCast6", typeof(VykazPKPCast6), Namespace = "urn:cz:isvs:micr:schemas:PKP:Cast6:v1")]
        [XmlElement("VykazPKZ", typeof(VykazPKZ), Namespace = "urn:cz:isvs:micr:schemas:PKZ:v1")]
        [XmlElement("ZadankaPKZ", typeof(ZadankaPKZ), Namespace = "urn:cz:isvs:micr:schemas:PKZ:v1")]
        [XmlElement("PenezniPrijmyVydaje", typeof(PenezniPrijmyVydaje), Namespace = "urn:cz:isvs:micr:schemas:PenezniPrijmyVydaje:v1")]
        [XmlElement("PenezniTokyVlastniKapital", typeof(PenezniTokyVlastniKapital), Namespace = "urn:cz:isvs:micr:schemas:PenezniToky:v1")]
        [XmlElement("PenezniTokyVyhlaska503", typeof(PenezniTokyVyhlaska503), Namespace = "urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1")]
        [XmlElement("VykazTransferyPoskytnute", typeof(VykazTransferyPoskytnute), Namespace = "urn:cz:isvs:micr:schemas:PoskytnuteTransfery:v1")]
        [XmlElement("VykazPrehledUveru", typeof(VykazPrehledUveru), Namespace = "urn:cz:isvs:micr:schemas:PrehledUveru:v1")]
        [XmlElement("ProjektyPartnerstvi", typeof(ProjektyPartnerstvi), Namespace = "urn:cz:isvs:micr:schemas:ProjektyPartnerstvi:v1")]
        [XmlElement("Rozvaha", typeof(Rozvaha), Namespace = "urn:cz:isvs:micr:schemas:Rozvaha:v1")]
        [XmlElement("RozvahaVyhlaska503", typeof(RozvahaVyhlaska503), Namespace = "urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")]
        [XmlElement("SchvalovaniUZ", typeof(SchvalovaniUZ), Namespace = "urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")]
        [XmlElement("MajetekDisponibilniSoupis", typeof(MajetekDisponibilniSoupis), Namespace = "urn:cz:isvs:micr:schemas:SoupisDisponibilnihoMajetku:v1")]
        [XmlElement("ProstredkyPenezniSoupis", typeof(ProstredkyPenezniSoupis), Namespace = "urn:cz:isvs:micr:schemas:SoupisPeneznichProstredku:v1")]
        [XmlElement("UcetniZaverkaPriloha", typeof(UcetniZaverkaPriloha), Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
        [XmlElement("UcetniZaverkaPrilohaVyhlaska503", typeof(UcetniZaverkaPrilohaVyhlaska503), Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
        [XmlElement("UpominkaZaznamUcetni", typeof(UpominkaZaznamUcetni), Namespace = "urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1")]
        [XmlElement("VykazZiskuAztrat", typeof(VykazZiskuAztrat), Namespace = "urn:cz:isvs:micr:schemas:VykazZiskuAztrat:v1")]
        [XmlElement("VykazZiskuAztratVyhlaska503", typeof(VykazZiskuAztratVyhlaska503), Namespace = "urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")]
        [XmlElement("VykazVysvetleniSkutecnosti", typeof(VykazVysvetleniSkutecnosti), Namespace = "urn:cz:isvs:micr:schemas:VysvetleniSkutecnosti:v1")]
        [XmlElement("VykazZAM104", typeof(VykazZAM104), Namespace = "urn:cz:isvs:micr:schemas:ZAM_1_04:v1")]
        [XmlElement("Informace", typeof(InformaceType))]
        [XmlElement("Pozadavek", typeof(PozadavekType))]
        [XmlElement("SeznamUJDKCS", typeof(SeznamUJDKCS), Namespace = "urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")]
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
