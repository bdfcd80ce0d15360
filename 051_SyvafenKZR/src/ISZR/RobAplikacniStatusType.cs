namespace Syvafen.KZR.ISZR 
{
    using System.Xml.Serialization;


    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class RobAplikacniStatusType {
        
        private Syvafen.IDM.ISZR.VysledekKodType vysledekRobKodTypeField;
        
        private RobAplikacniStatusTypeVysledekDetail[] vysledekDetailField;
        
        /// <remarks/>
        public Syvafen.IDM.ISZR.VysledekKodType VysledekRobKodType {
            get {
                return this.vysledekRobKodTypeField;
            }
            set {
                this.vysledekRobKodTypeField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("VysledekDetail")]
        public RobAplikacniStatusTypeVysledekDetail[] VysledekDetail {
            get {
                return this.vysledekDetailField;
            }
            set {
                this.vysledekDetailField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class RobAplikacniStatusTypeVysledekDetail {
        
        private VysledekSubKodRobType vysledekSubKodField;
        
        private string vysledekPopisField;
        
        /// <remarks/>
        public VysledekSubKodRobType VysledekSubKod {
            get {
                return this.vysledekSubKodField;
            }
            set {
                this.vysledekSubKodField = value;
            }
        }
        
        /// <remarks/>
        public string VysledekPopis {
            get {
                return this.vysledekPopisField;
            }
            set {
                this.vysledekPopisField = value;
            }
        }
    }
}
