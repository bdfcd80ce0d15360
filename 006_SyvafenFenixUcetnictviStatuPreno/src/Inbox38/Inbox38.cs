using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class OsobaKontaktniType : Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base.IOsobaKontaktni {
        
        private OsobaKontaktniJmenoType osobaKontaktniJmenoField;
        
        private EmailType osobaKontaktniEmailField;
        
        private FaxTelefonCisloType osobaKontaktniTelefonField;

        [System.Xml.Serialization.XmlIgnore]
        public string EmailValue
        {
            get
            {
                return OsobaKontaktniEmail == null ? null : OsobaKontaktniEmail.Value;
            }
            set
            {
                OsobaKontaktniEmail ??= new EmailType();
                OsobaKontaktniEmail.Value = value;
            }
        }

        [System.Xml.Serialization.XmlIgnore]
        public string JmenoValue
        {
            get
            {
                return OsobaKontaktniJmeno == null ? null : OsobaKontaktniJmeno.Value;
            }
            set
            {
                OsobaKontaktniJmeno ??= new OsobaKontaktniJmenoType();
                OsobaKontaktniJmeno.Value = value;
            }
        }

        [System.Xml.Serialization.XmlIgnore]
        public string TelefonValue
        {
            get
            {
                return OsobaKontaktniTelefon == null ? null : OsobaKontaktniTelefon.Value;
            }
            set
            {
                OsobaKontaktniTelefon ??= new FaxTelefonCisloType { Value = value };
                OsobaKontaktniTelefon.Value = value;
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
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class VykazHlavickaType : IVykazHlavicka, IVykazHlavickaOsobaKontaktni, IVykazHlavickaOsobaOdpovedna, IVykazHlavickaOsobaKontaktniRozpocet {
        
        private SubjektICOType subjektICOField;
        
        private KapitolaType1 kapitolaField;

        private DatumSestaveniType datumSestaveniField;
        
        private DatumVykazType datumVykazField;
        
        private FinancniCastkaRadType financniCastkaRadField;
        
        private MenaKodVycetType financniCastkaMenaField;

        public virtual IOsobaKontaktni GetOsobaKontaktni()
        {
            return null;
        }

        public virtual void SetOsobaKontaktni(string jmeno, string email, string telefon)
        {
        }

        public IOsobaOdpovedna GetOsobaVyplnujici()
        {
            return null;
        }

        public void SetOsobaVyplnujici(string jmeno, string email, string telefon)
        {
        }

        public IOsobaOdpovedna GetOsobaKontrolujici()
        {
            return null;
        }

        public void SetOsobaKontrolujici(string jmeno, string email, string telefon)
        {
        }

        public virtual IOsobaKontaktni GetOsobaKontaktniRozpocet()
        {
            return null;
        }

        public virtual void SetOsobaKontaktniRozpocet(string jmeno, string email, string telefon)
        {
        }

        [System.Xml.Serialization.XmlIgnore]
        public System.DateTime DatumSestaveniValue
        {
            get
            {
                return DatumSestaveni == null ? System.DateTime.Now : DatumSestaveni.Value;
            }
            set
            {
                DatumSestaveni ??= new DatumSestaveniType();
                DatumSestaveni.Value = value;
            }
        }

        [System.Xml.Serialization.XmlIgnore]
        public System.DateTime DatumVykazValue
        {
            get
            {
                return DatumVykaz == null ? System.DateTime.Now : DatumVykaz.Value;
            }
            set
            {
                DatumVykaz ??= new DatumVykazType();
                DatumVykaz.Value = value;
            }
        }

        [System.Xml.Serialization.XmlIgnore]
        public string FinancniCastkaMenaValue
        {
            get
            {
                return FinancniCastkaMena == null ? null : FinancniCastkaMena.Value;
            }
            set
            {
                switch (value)
                {
                    case not null:
                        FinancniCastkaMena ??= new MenaKodVycetType();
                        FinancniCastkaMena.Value = value;
                        break;
                    default:
                        FinancniCastkaMena = null;
                        break;
                }

            }
        }

        [System.Xml.Serialization.XmlIgnore]
        public string FinancniCastkaRadValue
        {
            get
            {
                return FinancniCastkaRad == null ? null : FinancniCastkaRad.Value;
            }
            set
            {
                switch (value)
                {
                    case not null:
                        FinancniCastkaRad ??= new FinancniCastkaRadType();
                        FinancniCastkaRad.Value = value;
                        break;
                    default:
                        FinancniCastkaRad = null;
                        break;
                }
            }
        }

        [System.Xml.Serialization.XmlIgnore]
        public string KapitolaValue
        {
            get
            {
                return Kapitola == null ? null : Kapitola.Value;
            }
            set
            {
                switch (value)
                {
                    case not null:
                        Kapitola ??= new KapitolaType1();
                        Kapitola.Value = value;
                        break;
                    default:
                        Kapitola = null;
                        break;
                }
            }
        }

        [System.Xml.Serialization.XmlIgnore]
        public string SubjektICOValue
        {
            get
            {
                return SubjektICO == null ? null : SubjektICO.Value;
            }
            set
            {
                switch (value)
                {
                    case not null:
                        SubjektICO ??= new SubjektICOType();
                        SubjektICO.Value = value;
                        break;
                    default:
                        SubjektICO = null;
                        break;
                }
            }
        }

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

        public DatumSestaveniType DatumSestaveni
        {
            get
            {
                return this.datumSestaveniField;
            }
            set
            {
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
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class VykazKonsolidacniHlavickaType : VykazHlavickaType {
        
        private OsobaKontaktniType osobaKontaktniField;
        

        public override IOsobaKontaktni GetOsobaKontaktni()
        {
            return OsobaKontaktni;
        }

        public override void SetOsobaKontaktni(string jmeno, string email, string telefon)
        {
            OsobaKontaktni ??= new OsobaKontaktniType();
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class VykazUcetniHlavickaType : VykazHlavickaType {
        
        private OsobaKontaktniType osobaKontaktniField;

        public override IOsobaKontaktni GetOsobaKontaktni()
        {
            return OsobaKontaktni;
        }
        
        public override void SetOsobaKontaktni(string jmeno, string email, string telefon)
        {
            OsobaKontaktni ??= new OsobaKontaktniType();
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class PartnerIdentifikaceType : IPartnerIdentifikaceType {
        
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
