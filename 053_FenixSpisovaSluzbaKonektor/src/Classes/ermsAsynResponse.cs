using System;

namespace Fenix.SpisovaSluzba.Konektor.Classes {
    
    
    [Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://nsess.public.cz/erms/v_02_00")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace = "http://nsess.public.cz/erms/v_02_00", IsNullable = false)]
    public class ermsAsynResponse {
        private string kodField;

        private string popisField;

        private int poradiField;

        private System.DateTime datumZpracovaniField;

        private bool datumZpracovaniFieldSpecified;

        public string Kod {
            get {
                return this.kodField;
            }
            set {
                this.kodField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(IsNullable = true)]
        public string Popis {
            get {
                return this.popisField;
            }
            set {
                this.popisField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public int Poradi {
            get {
                return this.poradiField;
            }
            set {
                this.poradiField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public System.DateTime DatumZpracovani {
            get {
                return this.datumZpracovaniField;
            }
            set {
                this.datumZpracovaniField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DatumZpracovaniSpecified {
            get {
                return this.datumZpracovaniFieldSpecified;
            }
            set {
                this.datumZpracovaniFieldSpecified = value;
            }
        }
    }
}
