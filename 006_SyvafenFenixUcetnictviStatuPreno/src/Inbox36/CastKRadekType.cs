namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36
{
    using System.Xml.Serialization;

    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class CastKRadekType
    {

        private SubjektICOType veritelICField;

        private TextType veritelNazevField;

        private SubjektICOType dluznikICField;

        private TextType dluznikNazevField;

        private DatumType garanceDatumField;

        private FinancniCastkaType pohledavkaZajistenaHodnotaNominalniField;

        private DatumType plneniDatumField;

        private FinancniCastkaType plneniHodnotaField;

        private FinancniCastkaType plneniHodnotaCelkemField;

        private NastrojDluhovyType nastrojDluhovyField;

        /// <remarks/>
        public SubjektICOType VeritelIC
        {
            get
            {
                return this.veritelICField;
            }
            set
            {
                this.veritelICField = value;
            }
        }

        /// <remarks/>
        public TextType VeritelNazev
        {
            get
            {
                return this.veritelNazevField;
            }
            set
            {
                this.veritelNazevField = value;
            }
        }

        /// <remarks/>
        public SubjektICOType DluznikIC
        {
            get
            {
                return this.dluznikICField;
            }
            set
            {
                this.dluznikICField = value;
            }
        }

        /// <remarks/>
        public TextType DluznikNazev
        {
            get
            {
                return this.dluznikNazevField;
            }
            set
            {
                this.dluznikNazevField = value;
            }
        }

        /// <remarks/>
        public DatumType GaranceDatum
        {
            get
            {
                return this.garanceDatumField;
            }
            set
            {
                this.garanceDatumField = value;
            }
        }

        /// <remarks/>
        public FinancniCastkaType PohledavkaZajistenaHodnotaNominalni
        {
            get
            {
                return this.pohledavkaZajistenaHodnotaNominalniField;
            }
            set
            {
                this.pohledavkaZajistenaHodnotaNominalniField = value;
            }
        }

        /// <remarks/>
        public DatumType PlneniDatum
        {
            get
            {
                return this.plneniDatumField;
            }
            set
            {
                this.plneniDatumField = value;
            }
        }

        /// <remarks/>
        public FinancniCastkaType PlneniHodnota
        {
            get
            {
                return this.plneniHodnotaField;
            }
            set
            {
                this.plneniHodnotaField = value;
            }
        }

        /// <remarks/>
        public FinancniCastkaType PlneniHodnotaCelkem
        {
            get
            {
                return this.plneniHodnotaCelkemField;
            }
            set
            {
                this.plneniHodnotaCelkemField = value;
            }
        }

        /// <remarks/>
        public NastrojDluhovyType NastrojDluhovy
        {
            get
            {
                return this.nastrojDluhovyField;
            }
            set
            {
                this.nastrojDluhovyField = value;
            }
        }
    }
}
