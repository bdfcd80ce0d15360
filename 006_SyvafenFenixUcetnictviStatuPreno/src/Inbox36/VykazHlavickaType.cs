namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36 {
    using System;
    using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazKonsolidacniHlavickaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VykazUcetniHlavickaType))]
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
            //ignore
        }

        public IOsobaOdpovedna GetOsobaKontrolujici()
        {
            return null;
        }

        public void SetOsobaKontrolujici(string jmeno, string email, string telefon)
        {
            //ignore
        }


        public virtual IOsobaKontaktni GetOsobaKontaktniRozpocet()
        {
            return null;
        }

        public virtual void SetOsobaKontaktniRozpocet(string jmeno, string email, string telefon)
        {
        }

        [XmlIgnore]
        public DateTime DatumSestaveniValue
        {
            get
            {
                if (this.DatumSestaveni != null)
                    return this.DatumSestaveni.Value;
                return DateTime.Now;
            }
            set
            {
                if (this.DatumSestaveni == null)
                    this.DatumSestaveni = new DatumSestaveniType();
                this.DatumSestaveni.Value = value;
            }
        }

        [XmlIgnore]
        public DateTime DatumVykazValue
        {
            get
            {
                if (this.DatumVykaz != null)
                    return this.DatumVykaz.Value;
                return DateTime.Now;
            }
            set
            {
                if (this.DatumVykaz == null)
                    this.DatumVykaz = new DatumVykazType();
                this.DatumVykaz.Value = value;
            }
        }

        [XmlIgnore]
        public string FinancniCastkaMenaValue
        {
            get
            {
                return (FinancniCastkaMena != null) ? FinancniCastkaMena.Value : null;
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
        public string FinancniCastkaRadValue
        {
            get
            {
                return (FinancniCastkaRad != null) ? FinancniCastkaRad.Value : null;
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
        public string KapitolaValue
        {
            get
            {
                return (Kapitola != null) ? Kapitola.Value : null;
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
        public string SubjektICOValue
        {
            get
            {
                return (SubjektICO != null) ? SubjektICO.Value : null;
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
    }
}
