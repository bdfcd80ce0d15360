using System;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox49 {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RozpoctoveOpatreniType {
        
        private KapitolaType kapitolaField;
        
        private RokType1 rokField;
        
        private DokladPuvodniCislo1Type dokladPuvodniCisloField;
        
        private DokladDatumType dokladPuvodniDatumField;
        
        private DokladDatumType dokladDatumZaneseniEvidenceChronologickaField;
        
        private OperaceTypType operaceTypField;
        
        private CisloJednaciType cisloJednaciOrganizacniSlozkaStatuField;
        
        private CisloJednaciType cisloJednaciKapitolaField;
        
        private PracovnikOrganizacniSlozkaStatuType pracovnikOrganizacniSlozkaStatuField;
        
        private PracovnikKapitolaType pracovnikKapitolaField;
        
        private DokladTextType dokladTextField;
        
        private TextDoprovodnyType textDoprovodnyField;
        
        private AplikaceHlavickaCisloType aplikaceHlavickaCisloField;
        
        private AplikaceHlavickaRokType aplikaceHlavickaRokField;
        
        private DokladOpravnyCisloType dokladOpravnyCisloField;
        
        private RozpoctoveOpatreniPolozkaType[] polozkaField;
        
        /// <remarks/>
        public KapitolaType Kapitola {
            get {
                return this.kapitolaField;
            }
            set {
                this.kapitolaField = value;
            }
        }
        
        /// <remarks/>
        public RokType1 Rok {
            get {
                return this.rokField;
            }
            set {
                this.rokField = value;
            }
        }
        
        /// <remarks/>
        public DokladPuvodniCislo1Type DokladPuvodniCislo {
            get {
                return this.dokladPuvodniCisloField;
            }
            set {
                this.dokladPuvodniCisloField = value;
            }
        }
        
        /// <remarks/>
        public DokladDatumType DokladPuvodniDatum {
            get {
                return this.dokladPuvodniDatumField;
            }
            set {
                this.dokladPuvodniDatumField = value;
            }
        }
        
        /// <remarks/>
        public DokladDatumType DokladDatumZaneseniEvidenceChronologicka {
            get {
                return this.dokladDatumZaneseniEvidenceChronologickaField;
            }
            set {
                this.dokladDatumZaneseniEvidenceChronologickaField = value;
            }
        }
        
        /// <remarks/>
        public OperaceTypType OperaceTyp {
            get {
                return this.operaceTypField;
            }
            set {
                this.operaceTypField = value;
            }
        }
        
        /// <remarks/>
        public CisloJednaciType CisloJednaciOrganizacniSlozkaStatu {
            get {
                return this.cisloJednaciOrganizacniSlozkaStatuField;
            }
            set {
                this.cisloJednaciOrganizacniSlozkaStatuField = value;
            }
        }
        
        /// <remarks/>
        public CisloJednaciType CisloJednaciKapitola {
            get {
                return this.cisloJednaciKapitolaField;
            }
            set {
                this.cisloJednaciKapitolaField = value;
            }
        }
        
        /// <remarks/>
        public PracovnikOrganizacniSlozkaStatuType PracovnikOrganizacniSlozkaStatu {
            get {
                return this.pracovnikOrganizacniSlozkaStatuField;
            }
            set {
                this.pracovnikOrganizacniSlozkaStatuField = value;
            }
        }
        
        /// <remarks/>
        public PracovnikKapitolaType PracovnikKapitola {
            get {
                return this.pracovnikKapitolaField;
            }
            set {
                this.pracovnikKapitolaField = value;
            }
        }
        
        /// <remarks/>
        public DokladTextType DokladText {
            get {
                return this.dokladTextField;
            }
            set {
                this.dokladTextField = value;
            }
        }
        
        /// <remarks/>
        public TextDoprovodnyType TextDoprovodny {
            get {
                return this.textDoprovodnyField;
            }
            set {
                this.textDoprovodnyField = value;
            }
        }
        
        /// <remarks/>
        public AplikaceHlavickaCisloType AplikaceHlavickaCislo {
            get {
                return this.aplikaceHlavickaCisloField;
            }
            set {
                this.aplikaceHlavickaCisloField = value;
            }
        }
        
        /// <remarks/>
        public AplikaceHlavickaRokType AplikaceHlavickaRok {
            get {
                return this.aplikaceHlavickaRokField;
            }
            set {
                this.aplikaceHlavickaRokField = value;
            }
        }
        
        /// <remarks/>
        public DokladOpravnyCisloType DokladOpravnyCislo {
            get {
                return this.dokladOpravnyCisloField;
            }
            set {
                this.dokladOpravnyCisloField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Polozka")]
        public RozpoctoveOpatreniPolozkaType[] Polozka {
            get {
                return this.polozkaField;
            }
            set {
                this.polozkaField = value;
            }
        }
    }
}
