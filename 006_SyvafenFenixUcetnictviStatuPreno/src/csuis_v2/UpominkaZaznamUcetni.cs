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
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1")]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    public partial class UpominkaZaznamUcetni
    {
        public SubjektICOType SubjektICO { get; set; }

        public UpominkaTypType UpominkaTyp { get; set; }

        public DruhReportuType VykazTyp { get; set; }

        public DatumVykazType DatumVykaz { get; set; }

        public DatumXMLOmezenyRozsahType DatumOdeslaniZmeskany { get; set; }

        public DatumXMLOmezenyRozsahType DatumOdeslaniNovy { get; set; }

        public DatumXMLOmezenyRozsahType DatumOdeslaniUpominky { get; set; }

        public TextType Popis { get; set; }
    }
}
