using System;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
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
