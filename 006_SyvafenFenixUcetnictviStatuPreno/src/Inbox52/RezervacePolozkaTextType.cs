using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {
    /// <summary>
    /// Popis řádku rezervace.
    /// Je-li uvedena Rezervace_Cislo, je Rezervace_Polozka_Text doplňujícím/popisným textem. Při uvedení prázdné řetězce je odebrán existující text.
    /// Není-li uvedena Rezervace_Cislo, je Rezervace_Polozka_Text použit jako popis pro danou rezervaci / její řádek. V tom případě se nemusí uvádět Jednotka_Zaznamova a Účetní období / datum FIN2372.
    /// </summary>
    [Serializable()]
    [XmlInclude(typeof(RezervacePolozkaText1Type))]
    [GeneratedCode("System.Xml", "4.8.9037.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Risre:Types:v1")]
    public class RezervacePolozkaTextType : TextType {
    }
}
