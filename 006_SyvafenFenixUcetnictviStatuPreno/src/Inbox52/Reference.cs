namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {
    using System.Diagnostics;
    using System.Web.Services;
    using System.Xml.Serialization;
    using System;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazUcetStatniZaverecnyHlavickaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazKonsolidacniHlavickaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazUcetniHlavickaType))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class VykazHlavickaType : object, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IVykazHlavicka, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IVykazHlavickaOsobaKontaktni, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IVykazHlavickaOsobaOdpovedna, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IVykazHlavickaOsobaKontaktniRozpocet {
        
        private SubjektICOType subjektICOField;
        
        private KapitolaType1 kapitolaField;
        
        private DatumSestaveniType datumSestaveniField;
        
        private DatumVykazType datumVykazField;
        
        private FinancniCastkaRadType financniCastkaRadField;
        
        private MenaKodVycetType financniCastkaMenaField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:BusinessTypes:v2")]
        public SubjektICOType SubjektICO {
            get {
                return this.subjektICOField;
            }
            set {
                this.subjektICOField = value;
            }
        }
        
        /// <remarks/>
        public KapitolaType1 Kapitola {
            get {
                return this.kapitolaField;
            }
            set {
                this.kapitolaField = value;
            }
        }
        
        /// <remarks/>
        public DatumSestaveniType DatumSestaveni {
            get {
                return this.datumSestaveniField;
            }
            set {
                this.datumSestaveniField = value;
            }
        }
        
        /// <remarks/>
        public DatumVykazType DatumVykaz {
            get {
                return this.datumVykazField;
            }
            set {
                this.datumVykazField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaRadType FinancniCastkaRad {
            get {
                return this.financniCastkaRadField;
            }
            set {
                this.financniCastkaRadField = value;
            }
        }
        
        /// <remarks/>
        public MenaKodVycetType FinancniCastkaMena {
            get {
                return this.financniCastkaMenaField;
            }
            set {
                this.financniCastkaMenaField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public System.DateTime DatumSestaveniValue {
            get {
                if (this.DatumSestaveni != null)
                    return this.DatumSestaveni.Value;
                return System.DateTime.Now;
            }
            set {
                if (this.DatumSestaveni == null)
                    this.DatumSestaveni = new DatumSestaveniType();
                this.DatumSestaveni.Value = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public System.DateTime DatumVykazValue {
            get {
                if (this.DatumVykaz != null)
                    return this.DatumVykaz.Value;
                return System.DateTime.Now;
            }
            set {
                if (this.DatumVykaz == null)
                    this.DatumVykaz = new DatumVykazType();
                this.DatumVykaz.Value = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string FinancniCastkaMenaValue {
            get {
                if (this.FinancniCastkaMena != null)
                    return this.FinancniCastkaMena.Value;
                return null;
            }
            set {
                if (value != null) {
                    if (this.FinancniCastkaMena == null)
                        this.FinancniCastkaMena = new MenaKodVycetType();
                    this.FinancniCastkaMena.Value = value;
                } else
                    this.FinancniCastkaMena = null;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string FinancniCastkaRadValue {
            get {
                if (this.FinancniCastkaRad != null)
                    return this.FinancniCastkaRad.Value;
                return null;
            }
            set {
                if (value != null) {
                    if (this.FinancniCastkaRad == null)
                        this.FinancniCastkaRad = new FinancniCastkaRadType();
                    this.FinancniCastkaRad.Value = value;
                } else
                    this.FinancniCastkaRad = null;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string KapitolaValue {
            get {
                if (this.Kapitola != null)
                    return this.Kapitola.Value;
                return null;
            }
            set {
                if (value != null) {
                    if (this.Kapitola == null)
                        this.Kapitola = new KapitolaType1();
                    this.Kapitola.Value = value;
                } else
                    this.Kapitola = null;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string SubjektICOValue {
            get {
                if (this.SubjektICO != null)
                    return this.SubjektICO.Value;
                return null;
            }
            set {
                if (value != null) {
                    if (this.SubjektICO == null)
                        this.SubjektICO = new SubjektICOType();
                    this.SubjektICO.Value = value;
                } else
                    this.SubjektICO = null;
            }
        }
        
        public virtual Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaKontaktni GetOsobaKontaktni() {
            return null;
        }
        
        public virtual void SetOsobaKontaktni(string jmeno, string email, string telefon) {
        }
        
        public virtual Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaOdpovedna GetOsobaVyplnujici() {
            return null;
        }
        
        public virtual void SetOsobaVyplnujici(string jmeno, string email, string telefon) {
        }
        
        public virtual Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaOdpovedna GetOsobaKontrolujici() {
            return null;
        }
        
        public virtual void SetOsobaKontrolujici(string jmeno, string email, string telefon) {
        }
        
        public virtual Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaKontaktni GetOsobaKontaktniRozpocet() {
            return null;
        }
        
        public virtual void SetOsobaKontaktniRozpocet(string jmeno, string email, string telefon) {
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class VykazKonsolidacniHlavickaType : VykazHlavickaType {
        
        private OsobaKontaktniType osobaKontaktniField;

        /// <remarks/>
        public OsobaKontaktniType OsobaKontaktni {
            get {
                return this.osobaKontaktniField;
            }
            set {
                this.osobaKontaktniField = value;
            }
        }

        public override Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaKontaktni GetOsobaKontaktni() {
            return this.OsobaKontaktni;
        }
        
        public override void SetOsobaKontaktni(string jmeno, string email, string telefon) {
            if (this.OsobaKontaktni == null)
                this.OsobaKontaktni = new OsobaKontaktniType();
            this.OsobaKontaktni.JmenoValue = jmeno;
            this.OsobaKontaktni.EmailValue = email;
            this.OsobaKontaktni.TelefonValue = telefon;
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class VykazUcetniHlavickaType : VykazHlavickaType {
        
        private OsobaKontaktniType osobaKontaktniField;

        /// <remarks/>
        public OsobaKontaktniType OsobaKontaktni {
            get {
                return this.osobaKontaktniField;
            }
            set {
                this.osobaKontaktniField = value;
            }
        }

        public override Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaKontaktni GetOsobaKontaktni() {
            return this.OsobaKontaktni;
        }
        
        public override void SetOsobaKontaktni(string jmeno, string email, string telefon) {
            if (this.OsobaKontaktni == null)
                this.OsobaKontaktni = new OsobaKontaktniType();
            this.OsobaKontaktni.JmenoValue = jmeno;
            this.OsobaKontaktni.EmailValue = email;
            this.OsobaKontaktni.TelefonValue = telefon;
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class VykazUcetStatniZaverecnyHlavickaType : VykazHlavickaType {
        
        private OsobaOdpovednaType osobaVyplnujiciField;
        
        private OsobaOdpovednaType osobaKontrolujiciField;

        /// <remarks/>
        public OsobaOdpovednaType OsobaVyplnujici {
            get {
                return this.osobaVyplnujiciField;
            }
            set {
                this.osobaVyplnujiciField = value;
            }
        }
        
        /// <remarks/>
        public OsobaOdpovednaType OsobaKontrolujici {
            get {
                return this.osobaKontrolujiciField;
            }
            set {
                this.osobaKontrolujiciField = value;
            }
        }

        public override Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaOdpovedna GetOsobaVyplnujici() {
            return this.OsobaVyplnujici;
        }
        
        public override void SetOsobaVyplnujici(string jmeno, string email, string telefon) {
            if (this.OsobaVyplnujici == null)
                this.OsobaVyplnujici = new OsobaOdpovednaType();

            this.OsobaVyplnujici.JmenoValue = jmeno;
            if (!string.IsNullOrWhiteSpace(email))
                this.OsobaVyplnujici.EmailValue = email;
            this.OsobaVyplnujici.TelefonValue = telefon;
        }
        
        public override Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaOdpovedna GetOsobaKontrolujici() {
            return this.OsobaKontrolujici;
        }
        
        public override void SetOsobaKontrolujici(string jmeno, string email, string telefon) {
            if (this.OsobaKontrolujici == null)
                this.OsobaKontrolujici = new OsobaOdpovednaType();

            this.OsobaKontrolujici.JmenoValue = jmeno;
            if (!string.IsNullOrWhiteSpace(email))
                this.OsobaKontrolujici.EmailValue = email;
            this.OsobaKontrolujici.TelefonValue = telefon;
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class PartnerIdentifikaceType : object, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IPartnerIdentifikaceType {
        
        private object[] itemsField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("PartnerIC", typeof(SubjektICOType))]
        [System.Xml.Serialization.XmlElementAttribute("PartnerNazev", typeof(TextType))]
        [System.Xml.Serialization.XmlElementAttribute("PartnerZeme", typeof(PartnerNerezidentVycetType))]
        public object[] Items {
            get {
                return this.itemsField;
            }
            set {
                this.itemsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class PartnerSubjektOsobaIdentifikaceType : object, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IPartnerSubjektOsobaIdentifikaceType {
        
        private object[] itemsField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("PartnerIC", typeof(SubjektICOType))]
        [System.Xml.Serialization.XmlElementAttribute("PartnerNazev", typeof(TextType))]
        [System.Xml.Serialization.XmlElementAttribute("PartnerOsobaJmeno", typeof(OsobaFyzickaJmenoType))]
        [System.Xml.Serialization.XmlElementAttribute("PartnerZeme", typeof(PartnerNerezidentVycetType))]
        public object[] Items {
            get {
                return this.itemsField;
            }
            set {
                this.itemsField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ProjektDruhType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(NastrojDluhovyType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VerejnaZakazkaCisloEvidencniVestnikType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VerejnaZakazkaCisloEvidencniEtrzisteType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VerejnaZakazkaCisloEvidencniProfilType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(partnerObchodniCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZdrojType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RadekCisloType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaDokladIDType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CizinecRodneCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaRodneCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RuceniZpusobVycetType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UverZapujckaNFVVycetType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(skpKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(znakUcelovyType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(radekCisloCastVIIType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(radekCisloCastVIType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(radekCisloCastIVType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(radekCisloCastIIIType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaCisloType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RadekIdentifikaceType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZadankaIdentifikaceType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VlivVycetType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(znakUcelovyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(radekCisloCastIVType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(NastrojDluhovyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaPKPCast6Type))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UpominkaTypType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DICType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PersonIdType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjectIdType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TransactionIdType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ModuleType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MessageIdType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ucetCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZmenaTypType2))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UcetPodrozvahovyType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ProjektDruhType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CisloDomovniHodnotaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ParcelaIDType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObjektCisloOrientacniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObjektCisloEvidencniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObjektCisloPopisneType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UcetPodrozvahovyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UcetSyntetickyCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(URLType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EmailType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BankaSWIFTkodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UcetIBANcisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SpisCisloJednaciType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(FaxTelefonCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UcetCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PlatbaSpecifickySymbolType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PlatbaVariabilniSymbolType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PlatbaKonstantniSymbolType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjektPlatceDaneEUiDType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjektPlatceDaneIDType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjektICOType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VlivKodType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(vykazCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SkladbaRozpoctovaPodseskupeniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaFinType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaPAPType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaVykazUcetniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaPKPType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(KodVykazuPKPType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VerejnaZakazkaCisloEvidencniNENType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VerejnaZakazkaCisloEvidencniVestnikType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UcetAnalytickyCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IdentifikatorGuidType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RadekCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaRozpoctovaSkladbaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ParagrafRozpoctovaSkladbaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IdentifikacniCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZmenaTypType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZmenaTypType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VlivKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(StavKRKType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(StavJednoduchyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZaznamTypType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SynchronizaceDruhType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DruhReportuType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ModulType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(StavIdType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MessageIdType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ComponentNameType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SeverityType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZpravaStatusType))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")]
    public partial class IdentifikatorType : object, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IIdentifikatorType, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IValueString {
        
        private string schemaIDField;
        
        private string schemaSpravceIDField;
        
        private jazykType jazykKodField;
        
        private bool jazykKodFieldSpecified;
        
        private string objektIDField;
        
        private System.Xml.XmlAttribute[] anyAttrField;
        
        private string valueField;

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string schemaID {
            get {
                return this.schemaIDField;
            }
            set {
                this.schemaIDField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string schemaSpravceID {
            get {
                return this.schemaSpravceIDField;
            }
            set {
                this.schemaSpravceIDField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public jazykType jazykKod {
            get {
                return this.jazykKodField;
            }
            set {
                this.jazykKodField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool jazykKodSpecified {
            get {
                return this.jazykKodFieldSpecified;
            }
            set {
                this.jazykKodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string objektID {
            get {
                return this.objektIDField;
            }
            set {
                this.objektIDField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlAnyAttributeAttribute()]
        public System.Xml.XmlAttribute[] AnyAttr {
            get {
                return this.anyAttrField;
            }
            set {
                this.anyAttrField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value {
            get {
                return this.valueField;
            }
            set {
                this.valueField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public partial class OsobaFyzickaJmenoType : TextType, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaFyzickaJmenoType {
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="INBOX_ENVELOPEBinding", Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CenaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BinarniDataType))]
    public partial class INBOX_ENVELOPEService : System.Web.Services.Protocols.SoapHttpClientProtocol {
        
        private System.Threading.SendOrPostCallback InboxOperationCompleted;
        
        private bool useDefaultCredentialsSetExplicitly;

        /// <remarks/>
        public new string Url {
            get {
                return base.Url;
            }
            set {
                if ((((this.IsLocalFileSystemWebService(base.Url) == true) 
                            && (this.useDefaultCredentialsSetExplicitly == false)) 
                            && (this.IsLocalFileSystemWebService(value) == false))) {
                    base.UseDefaultCredentials = false;
                }
                base.Url = value;
            }
        }

        /// <remarks/>
        public new bool UseDefaultCredentials {
            get {
                return base.UseDefaultCredentials;
            }
            set {
                base.UseDefaultCredentials = value;
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        /// <remarks/>
        public event InboxCompletedEventHandler InboxCompleted;

        public INBOX_ENVELOPEService() {
            this.Url = global::Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Properties.Settings.Default.Syvafen_Fenix_UcetnictviStatuPrenosy_Csuis_Inbox52_INBOX_ENVELOPEService;
            if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
                this.UseDefaultCredentials = true;
                this.useDefaultCredentialsSetExplicitly = false;
            }
            else {
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Bare)]
        public void Inbox([System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")] ref EnvelopeType Envelope) {
            object[] results = this.Invoke("Inbox", new object[] {
                        Envelope});
            Envelope = ((EnvelopeType)(results[0]));
        }

        /// <remarks/>
        public void InboxAsync(EnvelopeType Envelope) {
            this.InboxAsync(Envelope, null);
        }
        
        /// <remarks/>
        public void InboxAsync(EnvelopeType Envelope, object userState) {
            if ((this.InboxOperationCompleted == null)) {
                this.InboxOperationCompleted = new System.Threading.SendOrPostCallback(this.OnInboxOperationCompleted);
            }
            this.InvokeAsync("Inbox", new object[] {
                        Envelope}, this.InboxOperationCompleted, userState);
        }
        
        private void OnInboxOperationCompleted(object arg) {
            if ((this.InboxCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.InboxCompleted(this, new InboxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        public new void CancelAsync(object userState) {
            base.CancelAsync(userState);
        }
        
        private bool IsLocalFileSystemWebService(string url) {
            if (((url == null) 
                        || (url == string.Empty))) {
                return false;
            }
            System.Uri wsUri = new System.Uri(url);
            if (((wsUri.Port >= 1024) 
                        && (string.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) == 0))) {
                return true;
            }
            return false;
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class EnvelopeType {
        
        private EnvelopeHeaderType envelopeHeaderField;
        
        private EnvelopeBodyType envelopeBodyField;
        
        private EnvelopeFooterType envelopeFooterField;

        /// <remarks/>
        public EnvelopeHeaderType EnvelopeHeader {
            get {
                return this.envelopeHeaderField;
            }
            set {
                this.envelopeHeaderField = value;
            }
        }
        
        /// <remarks/>
        public EnvelopeBodyType EnvelopeBody {
            get {
                return this.envelopeBodyField;
            }
            set {
                this.envelopeBodyField = value;
            }
        }
        
        /// <remarks/>
        public EnvelopeFooterType EnvelopeFooter {
            get {
                return this.envelopeFooterField;
            }
            set {
                this.envelopeFooterField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public partial class EnvelopeHeaderType {
        
        private MessageIdType1 transactionIdField;
        
        private MessageIdType1 referenceTransactionIdField;
        
        private DatumCasType dateTimeCreatedField;
        
        private SenderSubjectType senderField;
        
        private RecipientSubjectType recipientField;
        
        private AuthenticationType authenticationField;
        
        private SequenceType sequenceField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public MessageIdType1 TransactionId {
            get {
                return this.transactionIdField;
            }
            set {
                this.transactionIdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public MessageIdType1 ReferenceTransactionId {
            get {
                return this.referenceTransactionIdField;
            }
            set {
                this.referenceTransactionIdField = value;
            }
        }
        
        /// <remarks/>
        public DatumCasType DateTimeCreated {
            get {
                return this.dateTimeCreatedField;
            }
            set {
                this.dateTimeCreatedField = value;
            }
        }
        
        /// <remarks/>
        public SenderSubjectType Sender {
            get {
                return this.senderField;
            }
            set {
                this.senderField = value;
            }
        }
        
        /// <remarks/>
        public RecipientSubjectType Recipient {
            get {
                return this.recipientField;
            }
            set {
                this.recipientField = value;
            }
        }
        
        /// <remarks/>
        public AuthenticationType Authentication {
            get {
                return this.authenticationField;
            }
            set {
                this.authenticationField = value;
            }
        }
        
        /// <remarks/>
        public SequenceType Sequence {
            get {
                return this.sequenceField;
            }
            set {
                this.sequenceField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="MessageIdType", Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
    public partial class MessageIdType1 : IdentifikatorType {
    }
}
