namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    using System;
    using System.Diagnostics;
    using System.Xml.Serialization;
    using System.Xml;
    using System.Xml.Schema;
    using System.ComponentModel;


    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DokladDatumType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatumPlatnostiType))]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlType(TypeName="DatumType", Namespace="urn:cz:mfcr:iissp:schemas:Risre:Types:v1")]
    public class DatumType1 : DatumType {
    }
}
