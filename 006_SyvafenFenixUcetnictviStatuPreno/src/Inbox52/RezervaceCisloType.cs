using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {
    /// <summary>
    /// Identifikátor položky na Řádku rezervace v rámci dané rezervace (v rámci Účetní jednotky a hlavy XKB). Generuje jej poskytovatel služby (CUIS) a vrací v odpovědi.
    /// S výjimkou případu, kdy Rezervace_Cislo je prázdný text, je povinný jako referenční klíč na Řádek rezervace.
    /// Verze 2.1.1: Je-li Rezervace_Cislo prázdný text, je zcela ignorován. Účetní jednotka, Jednotka XKB, Období / datum i Řádek rezervace musí být uvedeny v hlavičce; jsou-li uvedeny i ve Hlavním_zaznamu, je informace v hlavičce ignorována.
    /// </summary>
    [Serializable()]
    [XmlInclude(typeof(RezervaceCislo1Type))]
    [GeneratedCode("System.Xml", "4.8.9037.0")]
    [DebuggerStepThrough()]
    [DesignerCategory("code")]
    [XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Risre:Types:v1")]
    public class RezervaceCisloType : TextType {
    }
}
