using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;
using System;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2
{
    [Serializable]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    [XmlType(Namespace = "urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1")]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    public partial class UpominkaTypType : IdentifikatorType
    {
    }
}
