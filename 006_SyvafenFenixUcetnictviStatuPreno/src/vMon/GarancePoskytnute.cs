namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon
{
    using System.Xml.Serialization;
    using System;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:GarancePoskytnute:v1")]
    public class GarancePoskytnute
    {
        private VykazUcetniHlavickaType vykazHlavickaField;
        
        private GaranceRadekType1[] garanceJednorazoveField;

        private GaranceRadekType1[] garanceOstatniField;

        public VykazUcetniHlavickaType VykazHlavicka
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

        [XmlArrayItem("Radek", IsNullable=false)]
        public GaranceRadekType1[] GaranceJednorazove
        {
            get
            {
                return this.garanceJednorazoveField;
            }
            set
            {
                this.garanceJednorazoveField = value;
            }
        }

        [XmlArrayItem("Radek", IsNullable=false)]
        public GaranceRadekType1[] GaranceOstatni
        {
            get
            {
                return this.garanceOstatniField;
            }
            set
            {
                this.garanceOstatniField = value;
            }
        }
    }
}
