namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon
{
    using System.Xml.Serialization;
    using System;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")]
    public class VykazFinSPORIS
    {
        private VykazHlavickaType vykazHlavickaField;
        
        private VykazFinSPORISVykazRadek[] castIField;
        
        private VykazFinSPORISVykazRadek1[] castIIField;

        public VykazHlavickaType VykazHlavicka
        {
            get
            {
                return this.vykazHlavickaField;
            }
            set
            {
                this.vykazHlavickaField = value;
            }
        }

        [XmlArrayItem("VykazRadek", IsNullable=false)]
        public VykazFinSPORISVykazRadek[] CastI
        {
            get
            {
                return this.castIField;
            }
            set
            {
                this.castIField = value;
            }
        }

        [XmlArrayItem("VykazRadek", IsNullable=false)]
        public VykazFinSPORISVykazRadek1[] CastII
        {
            get
            {
                return this.castIIField;
            }
            set
            {
                this.castIIField = value;
            }
        }
    }
}
