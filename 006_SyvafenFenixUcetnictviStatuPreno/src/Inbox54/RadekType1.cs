using System;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName = "RadekType", Namespace = "urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")]
    public partial class RadekType1
    {
        private PolozkaCisloType polozkaCisloField;

        private FinancniCastkaType obdobiMinuleField;

        private FinancniCastkaType zakladnaField;

        private FinancniCastkaType mezisoucetField;

        private FinancniCastkaType vysledekField;

        public PolozkaCisloType PolozkaCislo
        {
            get
            {
                return this.polozkaCisloField;
            }
            set
            {
                this.polozkaCisloField = value;
            }
        }

        public FinancniCastkaType ObdobiMinule
        {
            get
            {
                return this.obdobiMinuleField;
            }
            set
            {
                this.obdobiMinuleField = value;
            }
        }

        public FinancniCastkaType Zakladna
        {
            get
            {
                return this.zakladnaField;
            }
            set
            {
                this.zakladnaField = value;
            }
        }

        public FinancniCastkaType Mezisoucet
        {
            get
            {
                return this.mezisoucetField;
            }
            set
            {
                this.mezisoucetField = value;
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
