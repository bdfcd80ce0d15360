using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {
    /// <summary> Název kódu</summary>
    [Serializable()]
    [GeneratedCode("System.Xml", "4.8.9037.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [XmlType(TypeName = "nazevType", Namespace = "urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public class nazevType2 : TextType {
    }
}
