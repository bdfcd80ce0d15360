using System;
using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox51
{
using System.Xml.Serialization;

[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
[System.SerializableAttribute()]
[System.Diagnostics.DebuggerStepThroughAttribute()]
[System.ComponentModel.DesignerCategoryAttribute("code")]
[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
public class OsobaFyzickaJmenoType : TextType, IOsobaFyzickaJmenoType
{
}
}
