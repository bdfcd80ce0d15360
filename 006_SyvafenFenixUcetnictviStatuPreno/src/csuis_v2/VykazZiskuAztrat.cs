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
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:VykazZiskuAztrat:v1")]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    public partial class VykazZiskuAztrat
    {
        public VykazUcetniHlavickaType VykazHlavicka { get; set; }

        [XmlArrayItem("Radek", IsNullable = false)]
        public RadekType[] Naklady { get; set; }

        [XmlArrayItem("Radek", IsNullable = false)]
        public RadekType[] Vynosy { get; set; }

        [XmlArrayItem("Radek", IsNullable = false)]
        public RadekType[] VysledekHospodareni { get; set; }
    }
}
