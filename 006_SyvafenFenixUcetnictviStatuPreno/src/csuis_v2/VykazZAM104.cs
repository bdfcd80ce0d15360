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
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:ZAM_1_04:v1")]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    public partial class VykazZAM104
    {
        public VykazHlavickaType VykazHlavicka { get; set; }

        public VykazRadekType OrganStatniSpravyUstredni { get; set; }

        public VykazRadekType OrganStatniSpravyUstredniZamestnanciPomerPracovni { get; set; }

        public VykazRadekType OrganStatniSpravyUstredniPrislusniciVojaci { get; set; }

        public VykazRadekType OrganStatniSpravyUstredniUredniciStatni { get; set; }

        public VykazRadekType OrganStatniSpravyUstredniOdmenovaniOdvozene { get; set; }

        public VykazRadekType OSSJednotliveStatniSprava { get; set; }

        public VykazRadekType OSSJednotliveStatniSpravaZamestnanciPomerPracovni { get; set; }

        public VykazRadekType OSSJednotliveStatniSpravaPrislusniciVojaci { get; set; }

        public VykazRadekType OSSJednotliveStatniSpravaUredniciStatni { get; set; }

        public VykazRadekType OSSJednotliveStatniSpravaOdmenovaniOdvozene { get; set; }

        public VykazRadekType SOBCPO { get; set; }

        public VykazRadekType SOBCPOZamestnanciPomerPracovni { get; set; }

        public VykazRadekType SOBCPOPrislusniciVojaci { get; set; }

        public VykazRadekType SOBCPOUredniciStatni { get; set; }

        public VykazRadekType SOBCPOOdmenovaniOdvozene { get; set; }

        public VykazRadekType OSSOstatni { get; set; }

        public VykazRadekType OSSOstatniZamestnanciPomerPracovni { get; set; }

        public VykazRadekType OSSOstatniPrislusniciVojaci { get; set; }

        public VykazRadekType OSSOstatniUredniciStatni { get; set; }

        public VykazRadekType OSSOstatniOdmenovaniOdvozene { get; set; }

        public VykazRadekType OrganizacePrispevkoveStatni { get; set; }

        public VykazRadekType OrganizacePrispevkoveStatniPomerPracovni { get; set; }

        public VykazRadekType OrganizacePrispevkoveStatniUredniciStatni { get; set; }
    }

}
