namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    using System;
    using System.Diagnostics;
    using System.Xml.Serialization;
    using System.Xml;
    using System.Xml.Schema;
    using System.ComponentModel;


    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SplatnostDatumType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RozpocetAktualizaceDatumType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatumType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DokladDatumType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatumPlatnostiType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatumXMLType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatumXMLOmezenyRozsahType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatumVykazType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatumSestaveniType))]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlType(Namespace="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")]
    public class DatumType {
        
        private string objektIDField;
        
        private System.Xml.XmlAttribute[] anyAttrField;
        
        private System.DateTime valueField;
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string objektID {
            get {
                return this.objektIDField;
            }
            set {
                this.objektIDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAnyAttributeAttribute()]
        public System.Xml.XmlAttribute[] AnyAttr {
            get {
                return this.anyAttrField;
            }
            set {
                this.anyAttrField = value;
            }
        }
        
        [System.Xml.Serialization.XmlTextAttribute(DataType="date")]
        public System.DateTime Value {
            get {
                return this.valueField;
            }
            set {
                this.valueField = value;
            }
        }
    }
}
