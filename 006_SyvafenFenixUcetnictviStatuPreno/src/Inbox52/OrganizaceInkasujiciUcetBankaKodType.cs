using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {
    /// <summary>
    /// Bankovní identifikátor účtu.
    /// </summary>
    [Serializable()]
    [XmlInclude(typeof(OrganizaceInkasujiciUcetBankaKod1Type))]
    [GeneratedCode("System.Xml", "4.8.9037.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Risre:Types:v1")]
    public class OrganizaceInkasujiciUcetBankaKodType : TextType {
    }
}
