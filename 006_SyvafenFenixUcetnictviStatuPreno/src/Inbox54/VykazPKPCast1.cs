namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PKP:Cast1:v1")]
    public partial class VykazPKPCast1 {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private NumerickaHodnotaType pocetZamestnancuField;
        
        private IndikatorXmlType zaverkaUcetniKonsolidovanaField;
        
        private Cast1RadekType1[] cast1Field;
        
        public VykazKonsolidacniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        public NumerickaHodnotaType PocetZamestnancu {
            get {
                return this.pocetZamestnancuField;
            }
            set {
                this.pocetZamestnancuField = value;
            }
        }
        
        public IndikatorXmlType ZaverkaUcetniKonsolidovana {
            get {
                return this.zaverkaUcetniKonsolidovanaField;
            }
            set {
                this.zaverkaUcetniKonsolidovanaField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast1RadekType1[] Cast1 {
            get {
                return this.cast1Field;
            }
            set {
                this.cast1Field = value;
            }
        }
    }
}
