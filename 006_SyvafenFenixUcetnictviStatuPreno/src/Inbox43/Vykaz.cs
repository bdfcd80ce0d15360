namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class OsobaKontaktniType : Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaKontaktni {
        
        private OsobaKontaktniJmenoType osobaKontaktniJmenoField;
        
        private EmailType osobaKontaktniEmailField;
        
        private FaxTelefonCisloType osobaKontaktniTelefonField;
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string EmailValue {
            get {
                if ((this.OsobaKontaktniEmail != null)) {
                    return this.OsobaKontaktniEmail.Value;
                }
                else {
                    return null;
                }
            }
            set {
                if ((this.OsobaKontaktniEmail == null)) {
                    this.OsobaKontaktniEmail = new EmailType();
                }
                this.OsobaKontaktniEmail.Value = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string JmenoValue {
            get {
                if ((this.OsobaKontaktniJmeno != null)) {
                    return this.OsobaKontaktniJmeno.Value;
                }
                else {
                    return null;
                }
            }
            set {
                if ((this.OsobaKontaktniJmeno == null)) {
                    this.OsobaKontaktniJmeno = new OsobaKontaktniJmenoType();
                }
                this.OsobaKontaktniJmeno.Value = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string TelefonValue {
            get {
                if ((this.OsobaKontaktniTelefon != null)) {
                    return this.OsobaKontaktniTelefon.Value;
                }
                else {
                    return null;
                }
            }
            set {
                if ((this.OsobaKontaktniTelefon == null)) {
                    this.OsobaKontaktniTelefon = new FaxTelefonCisloType();
                    this.OsobaKontaktniTelefon.Value = value;
                }
                else {
                    this.OsobaKontaktniTelefon.Value = value;
                }
            }
        }
        
        public OsobaKontaktniJmenoType OsobaKontaktniJmeno {
            get {
                return this.osobaKontaktniJmenoField;
            }
            set {
                this.osobaKontaktniJmenoField = value;
            }
        }
        
        public EmailType OsobaKontaktniEmail {
            get {
                return this.osobaKontaktniEmailField;
            }
            set {
                this.osobaKontaktniEmailField = value;
            }
        }
        
        public FaxTelefonCisloType OsobaKontaktniTelefon {
            get {
                return this.osobaKontaktniTelefonField;
            }
            set {
                this.osobaKontaktniTelefonField = value;
            }
        }
    }
    
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazKonsolidacniHlavickaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazUcetniHlavickaType))]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VykazHlavickaType : Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IVykazHlavicka, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IVykazHlavickaOsobaKontaktni, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IVykazHlavickaOsobaOdpovedna, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IVykazHlavickaOsobaKontaktniRozpocet  {
        
        private SubjektICOType subjektICOField;
        
        private KapitolaType1 kapitolaField;
        
        private DatumSestaveniType datumSestaveniField;
        
        private DatumVykazType datumVykazField;
        
        private FinancniCastkaRadType financniCastkaRadField;
        
        private MenaKodVycetType financniCastkaMenaField;
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:BusinessTypes:v2")]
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

        public virtual Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaKontaktni GetOsobaKontaktni()
        {
            return null;
        }

        public virtual void SetOsobaKontaktni(string jmeno, string email, string telefon)
        {

        }

        public Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaOdpovedna GetOsobaVyplnujici()
        {
            return null;
        }

        public void SetOsobaVyplnujici(string jmeno, string email, string telefon)
        {
        }

        public Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaOdpovedna GetOsobaKontrolujici()
        {
            return null;
        }

        public void SetOsobaKontrolujici(string jmeno, string email, string telefon)
        {

        }

        public virtual Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaKontaktni GetOsobaKontaktniRozpocet()
        {
            return null;
        }

        public virtual void SetOsobaKontaktniRozpocet(string jmeno, string email, string telefon)
        {

        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public System.DateTime DatumSestaveniValue {
            get {
                if ((this.DatumSestaveni != null)) {
                    return this.DatumSestaveni.Value;
                }
                else {
                    return System.DateTime.Now;
                }
            }
            set {
                if ((this.DatumSestaveni == null)) {
                    this.DatumSestaveni = new DatumSestaveniType();
                    this.DatumSestaveni.Value = value;
                }
                else {
                    this.DatumSestaveni.Value = value;
                }
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public System.DateTime DatumVykazValue {
            get {
                if ((this.DatumVykaz != null)) {
                    return this.DatumVykaz.Value;
                }
                else {
                    return System.DateTime.Now;
                }
            }
            set {
                if ((this.DatumVykaz == null)) {
                    this.DatumVykaz = new DatumVykazType();
                    this.DatumVykaz.Value = value;
                }
                else {
                    this.DatumVykaz.Value = value;
                }
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string FinancniCastkaMenaValue {
            get {
                if ((this.FinancniCastkaMena != null)) {
                    return this.FinancniCastkaMena.Value;
                }
                else {
                    return null;
                }
            }
            set {
                if ((value != null)) {
                    if ((this.FinancniCastkaMena == null)) {
                        this.FinancniCastkaMena = new MenaKodVycetType();
                    }
                    this.FinancniCastkaMena.Value = value;
                }
                else {
                    this.FinancniCastkaMena = null;
                }
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string FinancniCastkaRadValue {
            get {
                if ((this.FinancniCastkaRad != null)) {
                    return this.FinancniCastkaRad.Value;
                }
                else {
                    return null;
                }
            }
            set {
                if ((value != null)) {
                    if ((this.FinancniCastkaRad == null)) {
                        this.FinancniCastkaRad = new FinancniCastkaRadType();
                    }
                    this.FinancniCastkaRad.Value = value;
                }
                else {
                    this.FinancniCastkaRad = null;
                }
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string KapitolaValue {
            get {
                if ((this.Kapitola != null)) {
                    return this.Kapitola.Value;
                }
                else {
                    return null;
                }
            }
            set {
                if ((value != null)) {
                    if ((this.Kapitola == null)) {
                        this.Kapitola = new KapitolaType1();
                    }
                    this.Kapitola.Value = value;
                }
                else {
                    this.Kapitola = null;
                }
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string SubjektICOValue {
            get {
                if ((this.SubjektICO != null)) {
                    return this.SubjektICO.Value;
                }
                else {
                    return null;
                }
            }
            set {
                if ((value != null)) {
                    if ((this.SubjektICO == null)) {
                        this.SubjektICO = new SubjektICOType();
                    }
                    this.SubjektICO.Value = value;
                }
                else {
                    this.SubjektICO = null;
                }
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VykazKonsolidacniHlavickaType : VykazHlavickaType {
        
        private OsobaKontaktniType osobaKontaktniField;
        
        public OsobaKontaktniType OsobaKontaktni {
            get {
                return this.osobaKontaktniField;
            }
            set {
                this.osobaKontaktniField = value;
            }
        }

        public override Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaKontaktni GetOsobaKontaktni(
            )
        {
            return this.OsobaKontaktni;
        }

        public override void SetOsobaKontaktni(string jmeno, string email, string telefon)
        {
            if ((this.OsobaKontaktni == null))
            {
                this.OsobaKontaktni = new OsobaKontaktniType();
            }

            this.OsobaKontaktni.JmenoValue = jmeno;
            this.OsobaKontaktni.EmailValue = email;
            this.OsobaKontaktni.TelefonValue = telefon;
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VykazUcetniHlavickaType : VykazHlavickaType {
        
        private OsobaKontaktniType osobaKontaktniField;
        
        public OsobaKontaktniType OsobaKontaktni {
            get {
                return this.osobaKontaktniField;
            }
            set {
                this.osobaKontaktniField = value;
            }
        }

        public override Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaKontaktni GetOsobaKontaktni()
        {
            return this.OsobaKontaktni;
        }

        public override void SetOsobaKontaktni(string jmeno, string email, string telefon)
        {
            if ((this.OsobaKontaktni == null))
            {
                this.OsobaKontaktni = new OsobaKontaktniType();
            }

            this.OsobaKontaktni.JmenoValue = jmeno;
            this.OsobaKontaktni.EmailValue = email;
            this.OsobaKontaktni.TelefonValue = telefon;
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class PartnerIdentifikaceType : Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IPartnerIdentifikaceType {
        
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
}
