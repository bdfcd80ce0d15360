namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox51
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public partial class UdalostMimoradnaRadekType
    {

        private UdalostMimoradnaType udalostMimoradnaField;

        private ParagrafRozpoctovaSkladbaType paragrafField;

        private PolozkaRozpoctovaSkladbaType polozkaField;

        private FinancovaniNastrojType nastrojField;

        private FinancovaniZdrojType jednotkaProstorovaField;

        private FinancniCastkaType vysledekField;

        public UdalostMimoradnaType UdalostMimoradna
        {
            get
            {
                return this.udalostMimoradnaField;
            }
            set
            {
                this.udalostMimoradnaField = value;
            }
        }

        public ParagrafRozpoctovaSkladbaType Paragraf
        {
            get
            {
                return this.paragrafField;
            }
            set
            {
                this.paragrafField = value;
            }
        }

        public PolozkaRozpoctovaSkladbaType Polozka
        {
            get
            {
                return this.polozkaField;
            }
            set
            {
                this.polozkaField = value;
            }
        }

        public FinancovaniNastrojType Nastroj
        {
            get
            {
                return this.nastrojField;
            }
            set
            {
                this.nastrojField = value;
            }
        }

        public FinancovaniZdrojType JednotkaProstorova
        {
            get
            {
                return this.jednotkaProstorovaField;
            }
            set
            {
                this.jednotkaProstorovaField = value;
            }
        }

        public FinancniCastkaType Vysledek
        {
            get
            {
                return this.vysledekField;
            }
            set
            {
                this.vysledekField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public partial class ZnakUcelovyDetailType
    {

        private PolozkaRozpoctovaSkladbaType prijmyPolozkaField;

        private FinancniCastkaType prijmyVysledekField;

        private ParagrafRozpoctovaSkladbaType vydajeParagrafField;

        private PolozkaRozpoctovaSkladbaType vydajePolozkaField;

        private FinancniCastkaType vydajeVysledekField;

        public PolozkaRozpoctovaSkladbaType PrijmyPolozka
        {
            get
            {
                return this.prijmyPolozkaField;
            }
            set
            {
                this.prijmyPolozkaField = value;
            }
        }

        public FinancniCastkaType PrijmyVysledek
        {
            get
            {
                return this.prijmyVysledekField;
            }
            set
            {
                this.prijmyVysledekField = value;
            }
        }

        public ParagrafRozpoctovaSkladbaType VydajeParagraf
        {
            get
            {
                return this.vydajeParagrafField;
            }
            set
            {
                this.vydajeParagrafField = value;
            }
        }

        public PolozkaRozpoctovaSkladbaType VydajePolozka
        {
            get
            {
                return this.vydajePolozkaField;
            }
            set
            {
                this.vydajePolozkaField = value;
            }
        }

        public FinancniCastkaType VydajeVysledek
        {
            get
            {
                return this.vydajeVysledekField;
            }
            set
            {
                this.vydajeVysledekField = value;
            }
        }
    }
}
