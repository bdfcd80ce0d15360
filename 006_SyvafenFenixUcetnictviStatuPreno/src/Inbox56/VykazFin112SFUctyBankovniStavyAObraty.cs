using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {
    [Serializable]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public class VykazFin112SFUctyBankovniStavyAObraty {
        private VykazFin112SFUctyBankovniStavyAObratyVykazRadek vykazRadekField;

        public VykazFin112SFUctyBankovniStavyAObratyVykazRadek VykazRadek {
            get {
                return this.vykazRadekField;
            }
            set {
                this.vykazRadekField = value;
            }
        }
    }
}
