using System;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class GaranceRadekType
    {
        private SubjektICOType veritelICField;

        private TextType veritelNazevField;

        private SubjektICOType dluznikICField;

        private TextType dluznikNazevField;

        private DatumType garanceDatumField;

        private FinancniCastkaType pohledavkaHodnotaCelkemField;

        private FinancniCastkaType pohledavkaHodnotaJistinaField;

        private FinancniCastkaType pohledavkaHodnotaUrokField;

        private DatumType plneniDatumField;

        private FinancniCastkaType plneniHodnotaCelkemField;

        private FinancniCastkaType plneniHodnotaJistinaField;

        private FinancniCastkaType plneniHodnotaUrokField;

        private FinancniCastkaType plneniHodnotaCelkemOdPoskytnutiField;

        private NastrojDluhovyType1 nastrojDluhovyField;

        private TextType ruceniPredmetField;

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

        public FinancniCastkaType PohledavkaHodnotaCelkem
        {
            get
            {
                return this.pohledavkaHodnotaCelkemField;
            }
            set
            {
                this.pohledavkaHodnotaCelkemField = value;
            }
        }

        public FinancniCastkaType PohledavkaHodnotaJistina
        {
            get
            {
                return this.pohledavkaHodnotaJistinaField;
            }
            set
            {
                this.pohledavkaHodnotaJistinaField = value;
            }
        }

        public FinancniCastkaType PohledavkaHodnotaUrok
        {
            get
            {
                return this.pohledavkaHodnotaUrokField;
            }
            set
            {
                this.pohledavkaHodnotaUrokField = value;
            }
        }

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

        public FinancniCastkaType PlneniHodnotaJistina
        {
            get
            {
                return this.plneniHodnotaJistinaField;
            }
            set
            {
                this.plneniHodnotaJistinaField = value;
            }
        }

        public FinancniCastkaType PlneniHodnotaUrok
        {
            get
            {
                return this.plneniHodnotaUrokField;
            }
            set
            {
                this.plneniHodnotaUrokField = value;
            }
        }

        public FinancniCastkaType PlneniHodnotaCelkemOdPoskytnuti
        {
            get
            {
                return this.plneniHodnotaCelkemOdPoskytnutiField;
            }
            set
            {
                this.plneniHodnotaCelkemOdPoskytnutiField = value;
            }
        }

        public NastrojDluhovyType1 NastrojDluhovy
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

        public TextType RuceniPredmet
        {
            get
            {
                return this.ruceniPredmetField;
            }
            set
            {
                this.ruceniPredmetField = value;
            }
        }
    }
}
