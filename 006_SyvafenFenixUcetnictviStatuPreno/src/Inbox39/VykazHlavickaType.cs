namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox39 {
    using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;
    using System.Xml.Serialization;
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazUcetniHlavickaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazKonsolidacniHlavickaType))]
    public partial class VykazHlavickaType : IVykazHlavicka, IVykazHlavickaOsobaKontaktni, IVykazHlavickaOsobaOdpovedna, IVykazHlavickaOsobaKontaktniRozpocet {
        private SubjektICOType subjektICOField;
        
        private KapitolaType1 kapitolaField;
        
        private DatumSestaveniType datumSestaveniField;
        
        private DatumVykazType datumVykazField;
        
        private FinancniCastkaRadType financniCastkaRadField;

        private MenaKodVycetType financniCastkaMenaField;

        public virtual IOsobaKontaktni GetOsobaKontaktni() { return null; }

        public virtual void SetOsobaKontaktni(string jmeno, string email, string telefon) { }


        public IOsobaOdpovedna GetOsobaVyplnujici() { return null; }

        public void SetOsobaVyplnujici(string jmeno, string email, string telefon) { }


        public IOsobaOdpovedna GetOsobaKontrolujici() { return null; }

        public void SetOsobaKontrolujici(string jmeno, string email, string telefon) { }


        public virtual IOsobaKontaktni GetOsobaKontaktniRozpocet() { return null; }

        public virtual void SetOsobaKontaktniRozpocet(string jmeno, string email, string telefon) { }

        [XmlIgnore]
        public System.DateTime DatumSestaveniValue {
            get
            {
                if (DatumSestaveni != null)
                {
                    return DatumSestaveni.Value;
                }
                else
                {
                    return System.DateTime.Now;
                }
            }
            set
            {
                if (DatumSestaveni == null)
                {
                    DatumSestaveni = new DatumSestaveniType();
                }
                DatumSestaveni.Value = value;
            }
        }

        [XmlIgnore]
        public System.DateTime DatumVykazValue {
            get
            {
                if (DatumVykaz != null)
                {
                    return DatumVykaz.Value;
                }
                else
                {
                    return System.DateTime.Now;
                }
            }
            set
            {
                if (DatumVykaz == null)
                {
                    DatumVykaz = new DatumVykazType();
                }
                DatumVykaz.Value = value;
            }
        }
        
        [XmlIgnore]
        public string FinancniCastkaMenaValue {
            get
            {
                if (FinancniCastkaMena != null)
                    return FinancniCastkaMena.Value;
                else
                    return null;
            }
            set
            {
                if (value != null)
                {
                    if (FinancniCastkaMena == null)
                    {
                        FinancniCastkaMena = new MenaKodVycetType();
                    }
                    FinancniCastkaMena.Value = value;
                }
                else
                {
                    FinancniCastkaMena = null;
                }
            }
        }

        [XmlIgnore]
        public string FinancniCastkaRadValue {
            get
            {
                if (FinancniCastkaRad != null)
                    return FinancniCastkaRad.Value;
                else
                    return null;
            }
            set
            {
                if (value != null)
                {
                    if (FinancniCastkaRad == null)
                    {
                        FinancniCastkaRad = new FinancniCastkaRadType();
                    }
                    FinancniCastkaRad.Value = value;
                }
                else
                {
                    FinancniCastkaRad = null;
                }
            }
        }

        [XmlIgnore]
        public string KapitolaValue {
            get
            {
                if (Kapitola != null)
                    return Kapitola.Value;
                else
                    return null;
            }
            set
            {
                if (value != null)
                {
                    if (Kapitola == null)
                    {
                        Kapitola = new KapitolaType1();
                    }
                    Kapitola.Value = value;
                }
                else
                {
                    Kapitola = null;
                }
            }
        }


        [XmlIgnore]
        public string SubjektICOValue {
            get
            {
                if (SubjektICO != null)
                    return SubjektICO.Value;
                else
                    return null;
            }
            set
            {
                if (value != null)
                {
                    if (SubjektICO == null)
                    {
                        SubjektICO = new SubjektICOType();
                    }
                    SubjektICO.Value = value;
                }
                else
                {
                    SubjektICO = null;
                }
            }
        }
        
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
    }
}
