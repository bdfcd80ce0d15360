using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {
    /// <summary>
    /// Číslo sdruženého dokladu, ke kterému se vážou pokyny pro Poskytovatele.
    /// Je povinné pro Pokyn k Zastavení/Uvolnění platby a Pokyn k Možnosti transformace sdruženého LP.
    /// </summary>
    [Serializable()]
    [XmlInclude(typeof(DokladPuvodniCislo1Type))]
    [GeneratedCode("System.Xml", "4.8.9037.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Risre:Types:v1")]
    public class DokladPuvodniCisloType : TextType {
    }
}
