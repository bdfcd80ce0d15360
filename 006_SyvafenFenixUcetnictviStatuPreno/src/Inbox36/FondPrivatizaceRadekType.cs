namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36
{
    using System.Xml.Serialization;

    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class FondPrivatizaceRadekType
    {

        private FondPrivatizacePolozkaCisloType polozkaCisloField;

        private FinancniCastkaType obdobiBezneField;

        /// <remarks/>
        public FondPrivatizacePolozkaCisloType PolozkaCislo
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

        /// <remarks/>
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
    }
}
