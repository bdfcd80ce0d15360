namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaDokladIDType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CizinecRodneCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OsobaRodneCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZmenaTypType2))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DICType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PersonIdType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjectIdType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TransactionIdType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ModuleType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MessageIdType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ProjektDruhType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(NastrojDluhovyType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VlivVycetType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CisloDomovniHodnotaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ParcelaIDType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObjektCisloOrientacniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObjektCisloEvidencniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ObjektCisloPopisneType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(partnerObchodniCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZaznamTypType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SynchronizaceDruhType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DruhReportuType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ModulType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(StavIdType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MessageIdType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(skpKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RadekIdentifikaceType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZadankaIdentifikaceType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UcetPodrozvahovyType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VlivKodType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(NastrojDluhovyType))]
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
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RuceniZpusobVycetType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UverZapujckaNFVVycetType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(znakUcelovyType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(radekCisloCastIVType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZmenaTypType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(vykazCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UcetSyntetickyCisloType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjektPlatceDaneEUiDType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjektPlatceDaneIDType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SubjektICOType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VerejnaZakazkaCisloEvidencniVestnikType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VerejnaZakazkaCisloEvidencniEtrzisteType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VerejnaZakazkaCisloEvidencniProfilType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaCisloType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VlivKodType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UpominkaTypType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaPKPCast6Type))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ucetCisloType_))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(StavKRKType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(StavJednoduchyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UcetPodrozvahovyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZdrojType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RadekCisloType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZmenaTypType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaCisloType))]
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
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(znakUcelovyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(radekCisloCastVIIType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(radekCisloCastVIType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(radekCisloCastIVType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(radekCisloCastIIIType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ProjektDruhType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ComponentNameType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SeverityType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZpravaStatusType))]
    public class IdentifikatorType : Base.IIdentifikatorType, Base.IValueString
    {
        
        private string schemaIDField;
        
        private string schemaSpravceIDField;
        
        private jazykType jazykKodField;
        
        private bool jazykKodFieldSpecified;
        
        private string objektIDField;
        
        private System.Xml.XmlAttribute[] anyAttrField;
        
        private string valueField;

        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string schemaID {
            get { return this.schemaIDField; }
            set { this.schemaIDField = value; }
        }

        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string schemaSpravceID {
            get { return this.schemaSpravceIDField; }
            set { this.schemaSpravceIDField = value; }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public jazykType jazykKod {
            get { return this.jazykKodField; }
            set { this.jazykKodField = value; }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool jazykKodSpecified {
            get { return this.jazykKodFieldSpecified; }
            set { this.jazykKodFieldSpecified = value; }
        }

        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string objektID {
            get { return this.objektIDField; }
            set { this.objektIDField = value; }
        }

        [System.Xml.Serialization.XmlAnyAttributeAttribute()]
        public System.Xml.XmlAttribute[] AnyAttr {
            get { return this.anyAttrField; }
            set { this.anyAttrField = value; }
        }

        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value {
            get { return this.valueField; }
            set { this.valueField = value; }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazUcetStatniZaverecnyHlavickaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazKonsolidacniHlavickaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazUcetniHlavickaType))]
    public class VykazHlavickaType : Base.IVykazHlavicka, Base.IVykazHlavickaOsobaKontaktni, Base.IVykazHlavickaOsobaOdpovedna, Base.IVykazHlavickaOsobaKontaktniRozpocet
    {
        
        private SubjektICOType subjektICOField;

        private KapitolaType1 kapitolaField;

        private DatumSestaveniType datumSestaveniField;

        private DatumVykazType datumVykazField;

        private FinancniCastkaRadType financniCastkaRadField;

        private MenaKodVycetType financniCastkaMenaField;

        [System.Xml.Serialization.XmlElementAttribute(Namespace = "urn:cz:isvs:micr:schemas:BusinessTypes:v2")]
        public SubjektICOType SubjektICO {
            get {
                return this.subjektICOField;
            }
            set {
                this.subjektICOField = value;
            }
        }

        public KapitolaType1 Kapitola {
            get {
                return this.kapitolaField;
            }
            set {
                this.kapitolaField = value;
            }
        }

        public DatumSestaveniType DatumSestaveni {
            get {
                return this.datumSestaveniField;
            }
            set {
                this.datumSestaveniField = value;
            }
        }

        public DatumVykazType DatumVykaz {
            get {
                return this.datumVykazField;
            }
            set {
                this.datumVykazField = value;
            }
        }

        public FinancniCastkaRadType FinancniCastkaRad {
            get {
                return this.financniCastkaRadField;
            }
            set {
                this.financniCastkaRadField = value;
            }
        }

        public MenaKodVycetType FinancniCastkaMena {
            get {
                return this.financniCastkaMenaField;
            }
            set {
                this.financniCastkaMenaField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public System.DateTime DatumSestaveniValue
        {
            get
            {
                return this.DatumSestaveni != null ? this.DatumSestaveni.Value : System.DateTime.Now;
            }
            set
            {
                if (this.DatumSestaveni == null) this.DatumSestaveni = new DatumSestaveniType();
                this.DatumSestaveni.Value = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public System.DateTime DatumVykazValue
        {
            get
            {
                return this.DatumVykaz != null ? this.DatumVykaz.Value : System.DateTime.Now;
            }
            set
            {
                if (this.DatumVykaz == null) this.DatumVykaz = new DatumVykazType();
                this.DatumVykaz.Value = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string FinancniCastkaMenaValue
        {
            get
            {
                return this.FinancniCastkaMena != null ? this.FinancniCastkaMena.Value : null;
            }
            set
            {
                if (value != null)
                {
                    if (this.FinancniCastkaMena == null) this.FinancniCastkaMena = new MenaKodVycetType();
                    this.FinancniCastkaMena.Value = value;
                }
                else
                {
                    this.FinancniCastkaMena = null;
                }
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string FinancniCastkaRadValue
        {
            get
            {
                return this.FinancniCastkaRad != null ? this.FinancniCastkaRad.Value : null;
            }
            set
            {
                if (value != null)
                {
                    if (this.FinancniCastkaRad == null) this.FinancniCastkaRad = new FinancniCastkaRadType();
                    this.FinancniCastkaRad.Value = value;
                }
                else
                {
                    this.FinancniCastkaRad = null;
                }
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string KapitolaValue
        {
            get
            {
                return this.Kapitola != null ? this.Kapitola.Value : null;
            }
            set
            {
                if (value != null)
                {
                    if (this.Kapitola == null) this.Kapitola = new KapitolaType1();
                    this.Kapitola.Value = value;
                }
                else
                {
                    this.Kapitola = null;
                }
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string SubjektICOValue
        {
            get
            {
                return this.SubjektICO != null ? this.SubjektICO.Value : null;
            }
            set
            {
                if (value != null)
                {
                    if (this.SubjektICO == null) this.SubjektICO = new SubjektICOType();
                    this.SubjektICO.Value = value;
                }
                else
                {
                    this.SubjektICO = null;
                }
            }
        }

        /// <summary>
        /// Vrátí instanci IOsobaKontaktni
        /// </summary>
        public virtual Base.IOsobaKontaktni GetOsobaKontaktni()
        {
            return null;
        }

        /// <summary>
        /// Nastaví osobu kontaktní
        /// </summary>
        public virtual void SetOsobaKontaktni(string jmeno, string email, string telefon)
        {
          
        }

        /// <summary>
        /// Vrátí instanci IOsobaOdpovedna
        /// </summary>
        public virtual Base.IOsobaOdpovedna GetOsobaVyplnujici()
        {
            return null;
        }

        /// <summary>
        /// Nastaví osobu odpovedni
        /// </summary>
        public virtual void SetOsobaVyplnujici(string jmeno, string email, string telefon)
        {
            
        }

        /// <summary>
        /// Vrátí instanci IOsobaOdpovedna
        /// </summary>
        public virtual Base.IOsobaOdpovedna GetOsobaKontrolujici()
        {
            return null;
        }

        
        /// <summary>
        /// Nastaví osobu odpovedni
        /// </summary>
        public virtual void SetOsobaKontrolujici(string jmeno, string email, string telefon)
        {
            
        }

        /// <summary>
        /// Vrátí instanci IOsobaKontaktni
        /// </summary>
        public virtual Base.IOsobaKontaktni GetOsobaKontaktniRozpocet()
        {
            return null;
        }

        /// <summary>
        /// Nastaví osobu kontaktní
        /// </summary>
        public virtual void SetOsobaKontaktniRozpocet(string jmeno, string email, string telefon)
        {

        }

    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class VykazUcetStatniZaverecnyHlavickaType : VykazHlavickaType {
        
        private OsobaOdpovednaType osobaVyplnujiciField;

        private OsobaOdpovednaType osobaKontrolujiciField;

      

        public override Base.IOsobaOdpovedna GetOsobaVyplnujici()
        {
            return this.OsobaVyplnujici;
        }

        public override void SetOsobaVyplnujici(string jmeno, string email, string telefon)
        {
            if (OsobaVyplnujici == null)
                OsobaVyplnujici = new OsobaOdpovednaType();
            OsobaVyplnujici.JmenoValue = jmeno;
            if (string.IsNullOrWhiteSpace(email) == false)
                OsobaVyplnujici.EmailValue = email;
            OsobaVyplnujici.TelefonValue = telefon;
            
        }

        public override Base.IOsobaOdpovedna GetOsobaKontrolujici()
        {
            return this.OsobaKontrolujici;
        }

        public override void SetOsobaKontrolujici(string jmeno, string email, string telefon)
        {
            if (OsobaKontrolujici == null)
                OsobaKontrolujici = new OsobaOdpovednaType();
            OsobaKontrolujici.JmenoValue = jmeno;
            if (string.IsNullOrWhiteSpace(email) == false)
                OsobaKontrolujici.EmailValue = email;
            OsobaKontrolujici.TelefonValue = telefon;

        }

        public OsobaOdpovednaType OsobaVyplnujici {
            get {
                return this.osobaVyplnujiciField;
            }
            set {
                this.osobaVyplnujiciField = value;
            }
        }

        public OsobaOdpovednaType OsobaKontrolujici {
            get {
                return this.osobaKontrolujiciField;
            }
            set {
                this.osobaKontrolujiciField = value;
            }
        }

       
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class VykazUcetniHlavickaType : VykazHlavickaType
    {
        
        private OsobaKontaktniType osobaKontaktniField;

      

        public override Base.IOsobaKontaktni GetOsobaKontaktni()
        {
            return this.OsobaKontaktni;
        }

        public override void SetOsobaKontaktni(string jmeno, string email, string telefon)
        {
            if (OsobaKontaktni == null)
                OsobaKontaktni = new OsobaKontaktniType();
            OsobaKontaktni.JmenoValue = jmeno;
            OsobaKontaktni.EmailValue = email;
            OsobaKontaktni.TelefonValue = telefon;
        }

        public OsobaKontaktniType OsobaKontaktni {
            get {
                return this.osobaKontaktniField;
            }
            set {
                this.osobaKontaktniField = value;
            }
        }

        
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class VykazKonsolidacniHlavickaType : VykazHlavickaType
    {
        
        private OsobaKontaktniType osobaKontaktniField;

        public override Base.IOsobaKontaktni GetOsobaKontaktni()
        {
            return this.OsobaKontaktni;
        }

        public override void SetOsobaKontaktni(string jmeno, string email, string telefon)
        {
            if (OsobaKontaktni == null)
                OsobaKontaktni = new OsobaKontaktniType();
            OsobaKontaktni.JmenoValue = jmeno;
            OsobaKontaktni.EmailValue = email;
            OsobaKontaktni.TelefonValue = telefon;
        }

        public OsobaKontaktniType OsobaKontaktni {
            get {
                return this.osobaKontaktniField;
            }
            set {
                this.osobaKontaktniField = value;
            }
        }

    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class PartnerIdentifikaceType : Base.IPartnerIdentifikaceType {

        private object[] itemsField;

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

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class PartnerSubjektOsobaIdentifikaceType : Base.IPartnerSubjektOsobaIdentifikaceType
    {
        
        private object[] itemsField;
        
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

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class OsobaFyzickaJmenoType : TextType, Base.IOsobaFyzickaJmenoType, Base.ITextType, Base.IValueString {
    }
}
