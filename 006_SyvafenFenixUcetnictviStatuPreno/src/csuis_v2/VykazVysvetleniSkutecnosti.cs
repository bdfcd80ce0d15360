using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2
{
    [Serializable]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:VysvetleniSkutecnosti:v1")]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    public partial class VykazVysvetleniSkutecnosti
    {
        public VykazUcetStatniZaverecnyHlavickaType VykazHlavicka { get; set; }

        [XmlArrayItem("Radek", IsNullable = false)]
        public RadekType3[] CastI { get; set; }

        [XmlArrayItem("Radek", IsNullable = false)]
        public RadekType3[] CastII { get; set; }

        public CastIIIType CastIII { get; set; }
    }
}
