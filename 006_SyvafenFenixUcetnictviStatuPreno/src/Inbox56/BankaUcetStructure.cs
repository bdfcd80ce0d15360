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
    [XmlType(Namespace = "urn:cz:isvs:micr:schemas:CommonTypes:v1")]
    public class BankaUcetStructure {
        private IdentifikatorType itemField;

        private object item1Field;

        private RozsireniStructure rozsireniField;

        private string objektIDField;

        [XmlElement("UcetCislo", typeof(UcetCisloType))]
        [XmlElement("UcetIBANcislo", typeof(UcetIBANcisloType))]
        public IdentifikatorType Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }

        [XmlElement("BankaKod", typeof(BankaKodType))]
        [XmlElement("BankaSWIFTkod", typeof(BankaSWIFTkodType))]
        public object Item1 {
            get {
                return this.item1Field;
            }
            set {
                this.item1Field = value;
            }
        }

        public RozsireniStructure Rozsireni {
            get {
                return this.rozsireniField;
            }
            set {
                this.rozsireniField = value;
            }
        }

        [XmlAttribute(DataType = "token")]
        public string objektID {
            get {
                return this.objektIDField;
            }
            set {
                this.objektIDField = value;
            }
        }
    }
}
