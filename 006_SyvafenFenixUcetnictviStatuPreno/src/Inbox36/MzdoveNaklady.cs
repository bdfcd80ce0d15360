namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36
{
    using System.Xml.Serialization;

    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class CastNPolozkaOSSType
    {

        private PolozkaVykazUcetniType polozkaCisloField;

        private FinancniCastkaType mzdovyNakladField;

        private FinancniCastkaType mzdovyNakladPodilPracovnikVPomeruField;

        private FinancniCastkaType mzdovyNakladPodilPracovnikMimoPomerField;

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
        public FinancniCastkaType MzdovyNaklad
        {
            get
            {
                return this.mzdovyNakladField;
            }
            set
            {
                this.mzdovyNakladField = value;
            }
        }

        /// <remarks/>
        public FinancniCastkaType MzdovyNakladPodilPracovnikVPomeru
        {
            get
            {
                return this.mzdovyNakladPodilPracovnikVPomeruField;
            }
            set
            {
                this.mzdovyNakladPodilPracovnikVPomeruField = value;
            }
        }

        /// <remarks/>
        public FinancniCastkaType MzdovyNakladPodilPracovnikMimoPomer
        {
            get
            {
                return this.mzdovyNakladPodilPracovnikMimoPomerField;
            }
            set
            {
                this.mzdovyNakladPodilPracovnikMimoPomerField = value;
            }
        }
    }

    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class CastNNakladyMzdoveOSSType
    {

        private CastNPolozkaOSSType[] obdobiBezneField;

        private CastNPolozkaOSSType[] obdobiMinuleField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("ObdobiBezne")]
        public CastNPolozkaOSSType[] ObdobiBezne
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
        [System.Xml.Serialization.XmlElementAttribute("ObdobiMinule")]
        public CastNPolozkaOSSType[] ObdobiMinule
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
    public partial class CastNNakladyMzdoveType
    {

        private CastNNakladyMzdoveOSSType organizacniSlozkaStatuField;

        /// <remarks/>
        public CastNNakladyMzdoveOSSType OrganizacniSlozkaStatu
        {
            get
            {
                return this.organizacniSlozkaStatuField;
            }
            set
            {
                this.organizacniSlozkaStatuField = value;
            }
        }
    }
}
