namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox46 {
    using System.Xml.Serialization;
    
    
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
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
        
        public KapitolaType Kapitola {
            get {
                return this.kapitolaField;
            }
            set {
                this.kapitolaField = value;
            }
        }
        
        public RokType1 Rok {
            get {
                return this.rokField;
            }
            set {
                this.rokField = value;
            }
        }
        
        public DokladPuvodniCislo1Type DokladPuvodniCislo {
            get {
                return this.dokladPuvodniCisloField;
            }
            set {
                this.dokladPuvodniCisloField = value;
            }
        }
        
        public DokladDatumType DokladPuvodniDatum {
            get {
                return this.dokladPuvodniDatumField;
            }
            set {
                this.dokladPuvodniDatumField = value;
            }
        }
        
        public DokladDatumType DokladDatumZaneseniEvidenceChronologicka {
            get {
                return this.dokladDatumZaneseniEvidenceChronologickaField;
            }
            set {
                this.dokladDatumZaneseniEvidenceChronologickaField = value;
            }
        }
        
        public OperaceTypType OperaceTyp {
            get {
                return this.operaceTypField;
            }
            set {
                this.operaceTypField = value;
            }
        }
        
        public CisloJednaciType CisloJednaciOrganizacniSlozkaStatu {
            get {
                return this.cisloJednaciOrganizacniSlozkaStatuField;
            }
            set {
                this.cisloJednaciOrganizacniSlozkaStatuField = value;
            }
        }
        
        public CisloJednaciType CisloJednaciKapitola {
            get {
                return this.cisloJednaciKapitolaField;
            }
            set {
                this.cisloJednaciKapitolaField = value;
            }
        }
        
        public PracovnikOrganizacniSlozkaStatuType PracovnikOrganizacniSlozkaStatu {
            get {
                return this.pracovnikOrganizacniSlozkaStatuField;
            }
            set {
                this.pracovnikOrganizacniSlozkaStatuField = value;
            }
        }
        
        public PracovnikKapitolaType PracovnikKapitola {
            get {
                return this.pracovnikKapitolaField;
            }
            set {
                this.pracovnikKapitolaField = value;
            }
        }
        
        public DokladTextType DokladText {
            get {
                return this.dokladTextField;
            }
            set {
                this.dokladTextField = value;
            }
        }
        
        public TextDoprovodnyType TextDoprovodny {
            get {
                return this.textDoprovodnyField;
            }
            set {
                this.textDoprovodnyField = value;
            }
        }
        
        public AplikaceHlavickaCisloType AplikaceHlavickaCislo {
            get {
                return this.aplikaceHlavickaCisloField;
            }
            set {
                this.aplikaceHlavickaCisloField = value;
            }
        }
        
        public AplikaceHlavickaRokType AplikaceHlavickaRok {
            get {
                return this.aplikaceHlavickaRokField;
            }
            set {
                this.aplikaceHlavickaRokField = value;
            }
        }
        
        public DokladOpravnyCisloType DokladOpravnyCislo {
            get {
                return this.dokladOpravnyCisloField;
            }
            set {
                this.dokladOpravnyCisloField = value;
            }
        }
        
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
