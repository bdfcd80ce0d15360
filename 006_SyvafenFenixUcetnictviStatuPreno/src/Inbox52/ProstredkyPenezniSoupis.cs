using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52
{
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:SoupisPeneznichProstredku:v1")]
    public class ProstredkyPenezniSoupis {

        private VykazUcetniHlavickaType vykazHlavickaField;

        private DatumXMLOmezenyRozsahType datumOdField;

        private DatumXMLOmezenyRozsahType datumDoField;

        private ProstredkyPenezniSoupisVykazRadek[] vykazRadekField;

        /// <remarks/>
        public VykazUcetniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }

        /// <remarks/>
        public DatumXMLOmezenyRozsahType DatumOd {
            get {
                return this.datumOdField;
            }
            set {
                this.datumOdField = value;
            }
        }

        /// <remarks/>
        public DatumXMLOmezenyRozsahType DatumDo {
            get {
                return this.datumDoField;
            }
            set {
                this.datumDoField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("VykazRadek")]
        public ProstredkyPenezniSoupisVykazRadek[] VykazRadek {
            get {
                return this.vykazRadekField;
            }
            set {
                this.vykazRadekField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:SoupisPeneznichProstredku:v1")]
    public class ProstredkyPenezniSoupisVykazRadek {

        private UcetSyntetickyCisloType ucetSyntetickyField;

        private BankaUcetStructure ucetBankovniCisloField;

        private DatumXMLOmezenyRozsahType vkladTrvaniField;

        private FinancniCastkaType zustatekPocatecniField;

        private FinancniCastkaType obratMDField;

        private FinancniCastkaType obratDALField;

        private FinancniCastkaType zustatekKonecnyField;

        private MenaKodVycetType menaField;

        private FinancniCastkaType zustatekKonecnyCiziMenaField;

        /// <remarks/>
        public UcetSyntetickyCisloType UcetSynteticky {
            get {
                return this.ucetSyntetickyField;
            }
            set {
                this.ucetSyntetickyField = value;
            }
        }

        /// <remarks/>
        public BankaUcetStructure UcetBankovniCislo {
            get {
                return this.ucetBankovniCisloField;
            }
            set {
                this.ucetBankovniCisloField = value;
            }
        }

        /// <remarks/>
        public DatumXMLOmezenyRozsahType VkladTrvani {
            get {
                return this.vkladTrvaniField;
            }
            set {
                this.vkladTrvaniField = value;
            }
        }

        /// <remarks/>
        public FinancniCastkaType ZustatekPocatecni {
            get {
                return this.zustatekPocatecniField;
            }
            set {
                this.zustatekPocatecniField = value;
            }
        }

        /// <remarks/>
        public FinancniCastkaType ObratMD {
            get {
                return this.obratMDField;
            }
            set {
                this.obratMDField = value;
            }
        }

        /// <remarks/>
        public FinancniCastkaType ObratDAL {
            get {
                return this.obratDALField;
            }
            set {
                this.obratDALField = value;
            }
        }

        /// <remarks/>
        public FinancniCastkaType ZustatekKonecny {
            get {
                return this.zustatekKonecnyField;
            }
            set {
                this.zustatekKonecnyField = value;
            }
        }

        /// <remarks/>
        public MenaKodVycetType Mena {
            get {
                return this.menaField;
            }
            set {
                this.menaField = value;
            }
        }

        /// <remarks/>
        public FinancniCastkaType ZustatekKonecnyCiziMena {
            get {
                return this.zustatekKonecnyCiziMenaField;
            }
            set {
                this.zustatekKonecnyCiziMenaField = value;
            }
        }
    }
}
