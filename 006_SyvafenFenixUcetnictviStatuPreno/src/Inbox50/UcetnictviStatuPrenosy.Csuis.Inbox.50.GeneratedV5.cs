namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox50
{
    using System.Xml.Serialization;
    using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;


    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazUcetStatniZaverecnyHlavickaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazKonsolidacniHlavickaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazUcetniHlavickaType))]
    public class VykazHlavickaType : IVykazHlavicka, IVykazHlavickaOsobaKontaktni, IVykazHlavickaOsobaOdpovedna, IVykazHlavickaOsobaKontaktniRozpocet
    {
        private SubjektICOType subjektICOField;

        private KapitolaType1 kapitolaField;

        private DatumSestaveniType datumSestaveniField;

        private DatumVykazType datumVykazField;

        private FinancniCastkaRadType financniCastkaRadField;

        private MenaKodVycetType financniCastkaMenaField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:BusinessTypes:v2")]
        public SubjektICOType SubjektICO
        {
            get
            {
                return this.subjektICOField;
            }
            set
            {
                this.subjektICOField = value;
            }
        }

        /// <remarks/>
        public KapitolaType1 Kapitola
        {
            get
            {
                return this.kapitolaField;
            }
            set
            {
                this.kapitolaField = value;
            }
        }

        /// <remarks/>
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

        /// <remarks/>
        public DatumVykazType DatumVykaz
        {
            get
            {
                return this.datumVykazField;
            }
            set
            {
                this.datumVykazField = value;
            }
        }

        /// <remarks/>
        public FinancniCastkaRadType FinancniCastkaRad
        {
            get
            {
                return this.financniCastkaRadField;
            }
            set
            {
                this.financniCastkaRadField = value;
            }
        }

        /// <remarks/>
        public MenaKodVycetType FinancniCastkaMena
        {
            get
            {
                return this.financniCastkaMenaField;
            }
            set
            {
                this.financniCastkaMenaField = value;
            }
        }


        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string SubjektICOValue
        {
            get
            {
                if (this.SubjektICO != null)
                {
                    return this.SubjektICO.Value;
                }
                return null;
            }
            set
            {
                if (value != null)
                {
                    if (this.SubjektICO == null)
                        this.SubjektICO = new SubjektICOType();

                    this.SubjektICO.Value = value;
                }
                else
                {
                    this.SubjektICO = null;
                }
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string KapitolaValue
        {
            get
            {
                if (this.Kapitola != null)
                {
                    return this.Kapitola.Value;
                }
                return null;
            }
            set
            {
                if (value != null)
                {
                    if (this.Kapitola == null)
                        this.Kapitola = new KapitolaType1();

                    this.Kapitola.Value = value;
                }
                else
                {
                    this.Kapitola = null;
                }
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public System.DateTime DatumSestaveniValue
        {
            get
            {
                if (this.DatumSestaveni != null)
                {
                    return this.DatumSestaveni.Value;
                }
                return System.DateTime.Now;
            }
            set
            {
                if (this.DatumSestaveni == null)
                    this.DatumSestaveni = new DatumSestaveniType();

                this.DatumSestaveni.Value = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public System.DateTime DatumVykazValue
        {
            get
            {
                if (this.DatumVykaz != null)
                {
                    return this.DatumVykaz.Value;
                }
                return System.DateTime.Now;
            }
            set
            {
                if (this.DatumVykaz == null)
                    this.DatumVykaz = new DatumVykazType();


                this.DatumVykaz.Value = value;

            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string FinancniCastkaRadValue
        {
            get
            {
                if (this.FinancniCastkaRad != null)
                {
                    return this.FinancniCastkaRad.Value;
                }
                return null;
            }
            set
            {
                if (value != null)
                {
                    if (this.FinancniCastkaRad == null)
                        this.FinancniCastkaRad = new FinancniCastkaRadType();

                    this.FinancniCastkaRad.Value = value;
                }
                else
                {
                    this.FinancniCastkaRad = null;
                }
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public string FinancniCastkaMenaValue
        {
            get
            {
                if (this.FinancniCastkaMena != null)
                {
                    return this.FinancniCastkaMena.Value;
                }
                return null;
            }
            set
            {
                if (value != null)
                {
                    if (this.FinancniCastkaMena == null)
                        this.FinancniCastkaMena = new MenaKodVycetType();

                    this.FinancniCastkaMena.Value = value;
                }
                else
                {
                    this.FinancniCastkaMena = null;
                }
            }
        }

        public virtual IOsobaKontaktni GetOsobaKontaktni()
        {
            return null;
        }

        public virtual void SetOsobaKontaktni(string jmeno, string email, string telefon)
        {
        }

        public virtual IOsobaOdpovedna GetOsobaVyplnujici()
        {
            return null;
        }

        public virtual void SetOsobaVyplnujici(string jmeno, string email, string telefon)
        {
        }

        public virtual IOsobaOdpovedna GetOsobaKontrolujici()
        {
            return null;
        }

        public virtual void SetOsobaKontrolujici(string jmeno, string email, string telefon)
        {
        }

        public virtual IOsobaKontaktni GetOsobaKontaktniRozpocet()
        {
            return null;
        }

        public virtual void SetOsobaKontaktniRozpocet(string jmeno, string email, string telefon)
        {
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    public class VykazKonsolidacniHlavickaType : VykazHlavickaType
    {
        private OsobaKontaktniType osobaKontaktniField;

        /// <remarks/>
        public OsobaKontaktniType OsobaKontaktni
        {
            get
            {
                return this.osobaKontaktniField;
            }
            set
            {
                this.osobaKontaktniField = value;
            }
        }

        public override IOsobaKontaktni GetOsobaKontaktni()
        {
            return this.OsobaKontaktni;
        }

        public override void SetOsobaKontaktni(string jmeno, string email, string telefon)
        {
            if (this.OsobaKontaktni == null)
            {
                this.OsobaKontaktni = new OsobaKontaktniType();
            }

            this.OsobaKontaktni.JmenoValue = jmeno;
            this.OsobaKontaktni.EmailValue = email;
            this.OsobaKontaktni.TelefonValue = telefon;
        }
    }
}
