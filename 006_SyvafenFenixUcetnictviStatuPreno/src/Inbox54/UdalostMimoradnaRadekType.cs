using System;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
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
}
