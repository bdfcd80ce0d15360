namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36
{
    using System.Xml.Serialization;

    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class PolozkaFRadekType
    {

        private PolozkaVykazUcetniType polozkaCisloField;

        private FinancniCastkaType obdobiBezneField;

        /// <remarks/>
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

    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class PolozkaDHodnotaType
    {

        private HodnotaType hodnotaField;

        /// <remarks/>
        public HodnotaType Hodnota
        {
            get
            {
                return this.hodnotaField;
            }
            set
            {
                this.hodnotaField = value;
            }
        }
    }

    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class PolozkaHodnotaTextType
    {

        private HodnotaType hodnotaField;

        private DokumentObsahType1 textField;

        /// <remarks/>
        public HodnotaType Hodnota
        {
            get
            {
                return this.hodnotaField;
            }
            set
            {
                this.hodnotaField = value;
            }
        }

        /// <remarks/>
        public DokumentObsahType1 Text
        {
            get
            {
                return this.textField;
            }
            set
            {
                this.textField = value;
            }
        }
    }

    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class PolozkaObdobiBezneMinuleRadekType
    {

        private PolozkaVykazUcetniType polozkaCisloField;

        private FinancniCastkaType obdobiBezneField;

        private FinancniCastkaType obdobiMinuleField;

        /// <remarks/>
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

        /// <remarks/>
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

    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class PolozkaTextType
    {

        private DokumentObsahType1 textField;

        /// <remarks/>
        public DokumentObsahType1 Text
        {
            get
            {
                return this.textField;
            }
            set
            {
                this.textField = value;
            }
        }
    }
}
