namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    using System;
    using System.Diagnostics;
    using System.Xml.Serialization;
    using System.Xml;
    using System.Xml.Schema;
    using System.ComponentModel;


    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatumXMLOmezenyRozsahType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatumVykazType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatumSestaveniType))]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlType(Namespace="urn:cz:isvs:micr:schemas:CommonTypes:v1")]
    public class DatumXMLType : DatumType {
    }
}
