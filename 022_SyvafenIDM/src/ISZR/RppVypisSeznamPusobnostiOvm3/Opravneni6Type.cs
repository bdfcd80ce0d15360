namespace Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm3 {
    using System.Xml.Serialization;
    using System.Web.Services;
    using System;
    using System.Diagnostics;
    using System.Web.Services.Protocols;
    using System.ComponentModel;
    using System.CodeDom.Compiler;
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppDotazyTypy:v1")]
    public class Opravneni6Type {
        
        private string kodOpravneniField;
        
        private string kodAgendyPoskytujiciField;
        
        private string kodPrurezOpravneniField;
        
        private string typOpravneniField;
        
        private string textZduvodneniField;
        
        private OpravneniUdajType[] seznamPristupovanychUdajuField;
        
        private RoleSubjektuType[] seznamRoliKatOvmField;
        
        private RoleSubjektuType[] seznamRoliKatSpuuField;
        
        private RoleSubjektuType[] seznamRoliSpuuField;
        
        private RoleSubjektuType[] seznamRoliOvmField;
        
        private OvmCinnostType[] seznamStatutuRoleField;
        
        private string[] seznamPravnichPredpisuField;
        
        private StavRppType stavField;
        
        private bool stavFieldSpecified;
        
        public string KodOpravneni {
            get {
                return this.kodOpravneniField;
            }
            set {
                this.kodOpravneniField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodAgendyPoskytujici {
            get {
                return this.kodAgendyPoskytujiciField;
            }
            set {
                this.kodAgendyPoskytujiciField = value;
            }
        }
        
        public string KodPrurezOpravneni {
            get {
                return this.kodPrurezOpravneniField;
            }
            set {
                this.kodPrurezOpravneniField = value;
            }
        }
        
        public string TypOpravneni {
            get {
                return this.typOpravneniField;
            }
            set {
                this.typOpravneniField = value;
            }
        }
        
        public string TextZduvodneni {
            get {
                return this.textZduvodneniField;
            }
            set {
                this.textZduvodneniField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("PristupovanyUdaj", Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1", IsNullable=false)]
        public OpravneniUdajType[] SeznamPristupovanychUdaju {
            get {
                return this.seznamPristupovanychUdajuField;
            }
            set {
                this.seznamPristupovanychUdajuField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("RoleKatOvm", IsNullable=false)]
        public RoleSubjektuType[] SeznamRoliKatOvm {
            get {
                return this.seznamRoliKatOvmField;
            }
            set {
                this.seznamRoliKatOvmField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("RoleKatSpuu", IsNullable=false)]
        public RoleSubjektuType[] SeznamRoliKatSpuu {
            get {
                return this.seznamRoliKatSpuuField;
            }
            set {
                this.seznamRoliKatSpuuField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("RoleSpuu", IsNullable=false)]
        public RoleSubjektuType[] SeznamRoliSpuu {
            get {
                return this.seznamRoliSpuuField;
            }
            set {
                this.seznamRoliSpuuField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("RoleOvm", IsNullable=false)]
        public RoleSubjektuType[] SeznamRoliOvm {
            get {
                return this.seznamRoliOvmField;
            }
            set {
                this.seznamRoliOvmField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("StatutRole", IsNullable=false)]
        public OvmCinnostType[] SeznamStatutuRole {
            get {
                return this.seznamStatutuRoleField;
            }
            set {
                this.seznamStatutuRoleField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("PravniPredpis", Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1", IsNullable=false)]
        public string[] SeznamPravnichPredpisu {
            get {
                return this.seznamPravnichPredpisuField;
            }
            set {
                this.seznamPravnichPredpisuField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public StavRppType stav {
            get {
                return this.stavField;
            }
            set {
                this.stavField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stavSpecified {
            get {
                return this.stavFieldSpecified;
            }
            set {
                this.stavFieldSpecified = value;
            }
        }
    }
}
