namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox51
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    public partial class PolozkaObdobiBezneMinuleRadekType
    {

        private PolozkaVykazUcetniType polozkaCisloField;

        private FinancniCastkaType obdobiBezneField;

        private FinancniCastkaType obdobiMinuleField;

        public PolozkaVykazUcetniType PolozkaCislo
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

        public FinancniCastkaType ObdobiBezne
        {
            get
            {
                return this.obdobiBezneField;
            }
            set
            {
                this.obdobiBezneField = value;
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
    }
}
