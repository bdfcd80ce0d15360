#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    using System;
    using System.Web.Services;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;
    using System.ComponentModel;

    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(NutsAgregaceType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RozhodnutiType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SchvalovatelOrganType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TypDatoveZpravyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObvodPrahaStatistickyNutsKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObecPoverenyUradNazevZkracenyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObecPoverenyUradStatistickyKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(StatKodOmezenyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObecRozsirenaPusobnostNazevZkracenyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObecRozsirenaPusobnostStatistickyKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObecRozsirenaPusobnostKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObecPoverenyUradKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObvodPrahaPredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SpravniObvodPrahaPredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OkresNutsKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(KrajNutsKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OblastNutsKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MestskaCastPredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CastObcePredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObecPredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(KrajPredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OblastPredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObjektAdresaPredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObjektPredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UlicePredavaciKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MestskaCastKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(KatastrKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZakladniSidelniJednotkaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CastObceKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObecKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OkresKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PozemekBonitaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PSCType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(StatKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(JedinecnyIdentifikatorType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MernaJednotkaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BankaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MenaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaSpotrebaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VzdelaniJednoduchyKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PracovniPomerDruhKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaZamestnaniPostaveniKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(JazykKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaDiagnozaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaZamestnaniKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VzdelaniKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EkonomickaCinnostNACEKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ProdukceCPAKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OrganizacePlatceDPHIndikatorType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(NeziskovaInstituceSluzbaKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VladniInstituceFunkceKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(InstitucionalniSektorKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EkonomickaCinnostKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ProdukceKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(FinancniUradKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjektKategorieKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjektUradRegistraceKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjektPravniFormaKodType))]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")]
    public class KodType {
        
        private string ciselnikIDField;
        
        private string ciselnikSpravceIDField;
        
        private string ciselnikVerzeIDField;
        
        private string kodJmenoField;
        
        private jazykType jazykKodField;
        
        private bool jazykKodFieldSpecified;
        
        private string objektIDField;
        
        private System.Xml.XmlAttribute[] anyAttrField;

        private string valueField;


        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string ciselnikID {
            get {
                return this.ciselnikIDField;
            }
            set {
                this.ciselnikIDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string ciselnikSpravceID {
            get {
                return this.ciselnikSpravceIDField;
            }
            set {
                this.ciselnikSpravceIDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string ciselnikVerzeID {
            get {
                return this.ciselnikVerzeIDField;
            }
            set {
                this.ciselnikVerzeIDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string kodJmeno {
            get {
                return this.kodJmenoField;
            }
            set {
                this.kodJmenoField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public jazykType jazykKod {
            get {
                return this.jazykKodField;
            }
            set {
                this.jazykKodField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool jazykKodSpecified {
            get {
                return this.jazykKodFieldSpecified;
            }
            set {
                this.jazykKodFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string objektID {
            get {
                return this.objektIDField;
            }
            set {
                this.objektIDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAnyAttributeAttribute()]
        public System.Xml.XmlAttribute[] AnyAttr {
            get {
                return this.anyAttrField;
            }
            set {
                this.anyAttrField = value;
            }
        }
        
        [System.Xml.Serialization.XmlTextAttribute(DataType="token")]
        public string Value {
            get {
                return this.valueField;
            }
            set {
                this.valueField = value;
            }
        }
    }
}
