namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {
    using System.CodeDom.Compiler;
    using System.Xml.Serialization;

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RozpoctoveOpatreniPolozkaType {
        private RozpoctoveOpatreniPolozkaCisloType cisloField;

        private CastkaType castkaField;

        private PolozkaRozpoctovaType polozkaRozpoctovaField;

        private MistoFinancniType mistoFinancniField;

        private ZdrojType1 zdrojField;

        private Ucel1Type ucelField;

        private EdsSmvsAkce1Type edsSmvsAkceField;

        private ParagrafType paragrafField;

        private RozpocetDruhType rozpocetDruhField;

        private StrukturaPrijmovaVydajovaType strukturaPrijmovaVydajovaField;

        private EdsSmvsDokladCislo1Type edsSmvsDokladCisloField;

        private RozpoctoveOpatreniPolozkaTextType textField;

        private NarokDruhType narokDruhField;

        public RozpoctoveOpatreniPolozkaCisloType Cislo {
            get {
                return this.cisloField;
            }
            set {
                this.cisloField = value;
            }
        }

        public CastkaType Castka {
            get {
                return this.castkaField;
            }
            set {
                this.castkaField = value;
            }
        }

        public PolozkaRozpoctovaType PolozkaRozpoctova {
            get {
                return this.polozkaRozpoctovaField;
            }
            set {
                this.polozkaRozpoctovaField = value;
            }
        }

        public MistoFinancniType MistoFinancni {
            get {
                return this.mistoFinancniField;
            }
            set {
                this.mistoFinancniField = value;
            }
        }

        public ZdrojType1 Zdroj {
            get {
                return this.zdrojField;
            }
            set {
                this.zdrojField = value;
            }
        }

        public Ucel1Type Ucel {
            get {
                return this.ucelField;
            }
            set {
                this.ucelField = value;
            }
        }

        public EdsSmvsAkce1Type EdsSmvsAkce {
            get {
                return this.edsSmvsAkceField;
            }
            set {
                this.edsSmvsAkceField = value;
            }
        }

        public ParagrafType Paragraf {
            get {
                return this.paragrafField;
            }
            set {
                this.paragrafField = value;
            }
        }

        public RozpocetDruhType RozpocetDruh {
            get {
                return this.rozpocetDruhField;
            }
            set {
                this.rozpocetDruhField = value;
            }
        }

        public StrukturaPrijmovaVydajovaType StrukturaPrijmovaVydajova {
            get {
                return this.strukturaPrijmovaVydajovaField;
            }
            set {
                this.strukturaPrijmovaVydajovaField = value;
            }
        }

        public EdsSmvsDokladCislo1Type EdsSmvsDokladCislo {
            get {
                return this.edsSmvsDokladCisloField;
            }
            set {
                this.edsSmvsDokladCisloField = value;
            }
        }

        public RozpoctoveOpatreniPolozkaTextType Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }

        public NarokDruhType NarokDruh {
            get {
                return this.narokDruhField;
            }
            set {
                this.narokDruhField = value;
            }
        }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RozpoctoveOpatreniVypisType {
        private DokladRozpoctovyType dokladRozpoctovyField;

        private ZpracovaniHlaseniType zpracovaniVysledekField;

        public DokladRozpoctovyType DokladRozpoctovy {
            get {
                return this.dokladRozpoctovyField;
            }
            set {
                this.dokladRozpoctovyField = value;
            }
        }

        public ZpracovaniHlaseniType ZpracovaniVysledek {
            get {
                return this.zpracovaniVysledekField;
            }
            set {
                this.zpracovaniVysledekField = value;
            }
        }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RozpoctoveOpatreniIdentifikaceType {
        private KapitolaType kapitolaField;

        private RokType1 rokField;

        private RozpoctoveOpatreniCisloType rozpoctoveOpatreniCisloField;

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

        public RozpoctoveOpatreniCisloType RozpoctoveOpatreniCislo {
            get {
                return this.rozpoctoveOpatreniCisloField;
            }
            set {
                this.rozpoctoveOpatreniCisloField = value;
            }
        }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class DokladRozpoctovyStavType {
        private KapitolaType kapitolaField;

        private RokType1 rokField;

        private RozpoctoveOpatreniCisloType rozpoctoveOpatreniCisloField;

        private DokladDatumType dokladDatumField;

        private DokladStatusType dokladStatusField;

        private DokladDruhType dokladDruhField;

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

        public RozpoctoveOpatreniCisloType RozpoctoveOpatreniCislo {
            get {
                return this.rozpoctoveOpatreniCisloField;
            }
            set {
                this.rozpoctoveOpatreniCisloField = value;
            }
        }

        public DokladDatumType DokladDatum {
            get {
                return this.dokladDatumField;
            }
            set {
                this.dokladDatumField = value;
            }
        }

        public DokladStatusType DokladStatus {
            get {
                return this.dokladStatusField;
            }
            set {
                this.dokladStatusField = value;
            }
        }

        public DokladDruhType DokladDruh {
            get {
                return this.dokladDruhField;
            }
            set {
                this.dokladDruhField = value;
            }
        }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RozpoctoveOpatreniOdpovedType {
        private DokladRozpoctovyStavType dokladRozpoctovyStavField;

        private ZpracovaniHlaseniType zpracovaniVysledekField;

        public DokladRozpoctovyStavType DokladRozpoctovyStav {
            get {
                return this.dokladRozpoctovyStavField;
            }
            set {
                this.dokladRozpoctovyStavField = value;
            }
        }

        public ZpracovaniHlaseniType ZpracovaniVysledek {
            get {
                return this.zpracovaniVysledekField;
            }
            set {
                this.zpracovaniVysledekField = value;
            }
        }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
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

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public partial class RisreZpravaType {
        private object itemField;

        [System.Xml.Serialization.XmlElementAttribute("Rezervace", typeof(RezervaceType))]
        [System.Xml.Serialization.XmlElementAttribute("RezervaceOdpoved", typeof(RezervaceOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("RezervaceZmena", typeof(RezervaceZmenaType))]
        [System.Xml.Serialization.XmlElementAttribute("RezervaceZmenaOdpoved", typeof(RezervaceZmenaOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreni", typeof(RozpoctoveOpatreniType))]
        [System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniDotaz", typeof(RozpoctoveOpatreniIdentifikaceType))]
        [System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniOdpoved", typeof(RozpoctoveOpatreniOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("RozpoctoveOpatreniVypis", typeof(RozpoctoveOpatreniVypisType))]
        [System.Xml.Serialization.XmlElementAttribute("ZpracovaniChyba", typeof(ZpracovaniHlaseniType))]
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
