// Classes of the CSUIS schemas that the business code builds in this version and that stood only
// in another version's folder: the schema versions share them, so each is taken over as that
// version's generated class (the comment names the file).
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36 {
    using System;
    using System.CodeDom.Compiler;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Xml.Serialization;
    using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

    // From Inbox38/ucetnictviStatuPrenosy_Csuis_Inbox38.cs
    /// <summary>
    /// Třída pro XSD komplexní element
    /// </summary>
    [XmlType(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Serializable()]
    public class VykazFinSPO {
        
        private VykazHlavickaType vykazHlavickaField;

        private VykazFinSPOVykazRadek[] castIField;

        private VykazFinSPOVykazRadek1[] castIIField;
        
        public VykazHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        [XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFinSPOVykazRadek[] CastI {
            get {
                return this.castIField;
            }
            set {
                this.castIField = value;
            }
        }
        
        [XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFinSPOVykazRadek1[] CastII {
            get {
                return this.castIIField;
            }
            set {
                this.castIIField = value;
            }
        }
    }

    // From Inbox38/ucetnictviStatuPrenosy_Csuis_Inbox38.cs
    /// <summary>
    /// Třída pro XSD komplexní element
    /// </summary>
    [XmlType(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Serializable()]
    public class VykazFinSPOVykazRadek {
        
        private nazevType3 polozkaNazevField;

        private PolozkaFinType polozkaCisloField;

        private ucetType ucetField;

        private FinancniCastkaType rozpocetSchvalenyField;

        private FinancniCastkaType skutecnostRokMinulyField;

        private FinancniCastkaType rozpocetSchvalenyVyhledRokN1Field;

        private FinancniCastkaType rozpocetSchvalenyVyhledRokN2Field;
        
        public nazevType3 PolozkaNazev {
            get {
                return this.polozkaNazevField;
            }
            set {
                this.polozkaNazevField = value;
            }
        }
        
        public PolozkaFinType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public ucetType Ucet {
            get {
                return this.ucetField;
            }
            set {
                this.ucetField = value;
            }
        }
        
        public FinancniCastkaType RozpocetSchvaleny {
            get {
                return this.rozpocetSchvalenyField;
            }
            set {
                this.rozpocetSchvalenyField = value;
            }
        }
        
        public FinancniCastkaType SkutecnostRokMinuly {
            get {
                return this.skutecnostRokMinulyField;
            }
            set {
                this.skutecnostRokMinulyField = value;
            }
        }
        
        public FinancniCastkaType RozpocetSchvalenyVyhledRokN1 {
            get {
                return this.rozpocetSchvalenyVyhledRokN1Field;
            }
            set {
                this.rozpocetSchvalenyVyhledRokN1Field = value;
            }
        }
        
        public FinancniCastkaType RozpocetSchvalenyVyhledRokN2 {
            get {
                return this.rozpocetSchvalenyVyhledRokN2Field;
            }
            set {
                this.rozpocetSchvalenyVyhledRokN2Field = value;
            }
        }
    }

    // From Inbox38/ucetnictviStatuPrenosy_Csuis_Inbox38.cs
    /// <summary>
    /// Třída pro XSD komplexní element
    /// </summary>
    [XmlType(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_SPO:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Serializable()]
    public class VykazFinSPOVykazRadek1 {
        
        private nazevType3 polozkaNazevField;

        private PolozkaFinType polozkaCisloField;

        private FinancniCastkaType rozpocetSchvalenyField;

        private FinancniCastkaType skutecnostRokMinulyField;

        private FinancniCastkaType rozpocetSchvalenyVyhledRokN1Field;

        private FinancniCastkaType rozpocetSchvalenyVyhledRokN2Field;
        
        public nazevType3 PolozkaNazev {
            get {
                return this.polozkaNazevField;
            }
            set {
                this.polozkaNazevField = value;
            }
        }
        
        public PolozkaFinType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        public FinancniCastkaType RozpocetSchvaleny {
            get {
                return this.rozpocetSchvalenyField;
            }
            set {
                this.rozpocetSchvalenyField = value;
            }
        }
        
        public FinancniCastkaType SkutecnostRokMinuly {
            get {
                return this.skutecnostRokMinulyField;
            }
            set {
                this.skutecnostRokMinulyField = value;
            }
        }
        
        public FinancniCastkaType RozpocetSchvalenyVyhledRokN1 {
            get {
                return this.rozpocetSchvalenyVyhledRokN1Field;
            }
            set {
                this.rozpocetSchvalenyVyhledRokN1Field = value;
            }
        }
        
        public FinancniCastkaType RozpocetSchvalenyVyhledRokN2 {
            get {
                return this.rozpocetSchvalenyVyhledRokN2Field;
            }
            set {
                this.rozpocetSchvalenyVyhledRokN2Field = value;
            }
        }
    }
}
