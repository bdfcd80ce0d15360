using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {
    /// <summary>
    /// Název položky sumáře
    /// </summary>
    [Serializable()]
    [GeneratedCode("System.Xml", "4.8.9037.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [XmlType(TypeName = "nazevType", Namespace = "urn:cz:isvs:micr:schemas:CUS0017:v1")]
    public class nazevType1 : TextType {
    }
}
