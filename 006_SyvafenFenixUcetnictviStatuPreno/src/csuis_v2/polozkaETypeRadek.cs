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
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    public partial class polozkaETypeRadek
    {
        public DokumentObsahType Komentar { get; set; }

        public TextType PolozkaSouvisejici { get; set; }
    }
}
