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
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    public partial class UcetniZaverkaPrilohaRadek1
    {
        public PolozkaVykazUcetniType PolozkaCislo { get; set; }

        public FinancniCastkaType ObdobiBezneBrutto { get; set; }

        public FinancniCastkaType ObdobiBezneKorekce { get; set; }

        public FinancniCastkaType ObdobiBezneNetto { get; set; }

        public FinancniCastkaType ObdobiMinule { get; set; }
    }
}
