using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {
    /// <summary>
    /// Jednotka_Uzemni - území, kterého se týká daný úkon či záznam
    /// </summary>
    [Serializable()]
    [XmlInclude(typeof(JednotkaUzemni1Type))]
    [GeneratedCode("System.Xml", "4.8.9037.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Risre:Types:v1")]
    public class JednotkaUzemniType : TextType {
    }
}
