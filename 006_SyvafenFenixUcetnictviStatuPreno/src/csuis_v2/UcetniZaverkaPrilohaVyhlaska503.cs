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
    public partial class UcetniZaverkaPrilohaVyhlaska503
    {
        public VykazUcetniHlavickaType VykazHlavicka { get; set; }

        public UcetniZaverkaPrilohaVyhlaska503CastA CastA { get; set; }

        public UcetniZaverkaPrilohaVyhlaska503CastE CastE { get; set; }

    }

    [Serializable]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    public partial class UcetniZaverkaPrilohaVyhlaska503CastA
    {
        public DokumentObsahType PolozkaA1 { get; set; }

        public DokumentObsahType PolozkaA2 { get; set; }

        public DokumentObsahType PolozkaA3 { get; set; }

        public UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA4 PolozkaA4 { get; set; }

        public DokumentObsahType PolozkaA5 { get; set; }

        public DokumentObsahType PolozkaA6 { get; set; }

        public PolozkaHodnotaTextType1 PolozkaA7 { get; set; }

        public DokumentObsahType PolozkaA8 { get; set; }
    }


    [Serializable]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    public partial class UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA4
    {
        public polozkaA4Type ObdobiBezne { get; set; }

        public polozkaA4Type ObdobiMinule { get; set; }
    }


    [Serializable]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    public partial class UcetniZaverkaPrilohaVyhlaska503CastE
    {
        [XmlArrayItem("Radek", IsNullable = false)]
        public polozkaETypeRadek[] PolozkaE1 { get; set; }

        [XmlArrayItem("Radek", IsNullable = false)]
        public polozkaETypeRadek[] PolozkaE2 { get; set; }

        [XmlArrayItem("Radek", IsNullable = false)]
        public polozkaETypeRadek[] PolozkaE3 { get; set; }

        [XmlArrayItem("Radek", IsNullable = false)]
        public polozkaETypeRadek[] PolozkaE4 { get; set; }
    }
}
