using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {
    /// <summary>
    /// Název platební metody.
    /// </summary>
    [Serializable()]
    [GeneratedCode("System.Xml", "4.8.9037.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [XmlType(TypeName = "nazevType", Namespace = "urn:cz:isvs:micr:schemas:Fin_SPO:v1")]
    public class nazevType3 : TextType {
    }
}
