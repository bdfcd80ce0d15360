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
    [XmlType(AnonymousType = true, Namespace = "urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    public partial class SeznamUJDKCS
    {
        public VykazKonsolidacniHlavickaType VykazHlavicka { get; set; }

        public JednotkyUcetniPrehledType JednotkyUcetniPrehled { get; set; }

        [XmlArrayItem("Spoluvlastnik", IsNullable = false)]
        public SpoluvlastnikType[] SpoluvlastniciPrehled { get; set; }

        [XmlArrayItem("DobrovolnySvazekObciClen", IsNullable = false)]
        public DobrovolnySvazekObciClenType[] DobrovolnySvazekObciClenovePrehled { get; set; }
    }
}
