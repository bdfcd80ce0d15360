using System;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    // POZOR: Tato prázdná třída tu je z důvodu generování WSDL Schema, protože asi generátor WSDL/Schema neumí zpracovat dva parametry se stejným typem (kdyby článek 4.Konfigurace::PokladniPolozka::Znak nebo článek 4.Konfigurace::ZM::Znak byl jednoznačně definován jako <xs:element name="Znak" type="ZnakUcelovyType"/>, tak generátor WSDL/Schema vygeneruje <xs:element type="znakUcelovyType" name="Znak"/> a nikoli <xs:element type="ZnakUcelovyType" name="Znak"/>
    [System.SerializableAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="ZnakUcelovyType", Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public partial class ZnakUcelovyType1 : IdentifikatorType {
    }
}
