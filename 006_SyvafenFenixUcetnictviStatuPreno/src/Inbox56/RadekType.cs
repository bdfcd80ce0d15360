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
    [XmlType(Namespace = "urn:cz:isvs:micr:schemas:VykazZiskuAztrat:v1")]
    public class RadekType {
        private PolozkaVykazUcetniType polozkaCisloField;

        private FinancniCastkaType obdobiBezneCinnostHlavniField;

        private FinancniCastkaType obdobiBezneCinnostHospodarskaField;

        private FinancniCastkaType obdobiMinuleCinnostHlavniField;

        private FinancniCastkaType obdobiMinuleCinnostHospodarskaField;

        public PolozkaVykazUcetniType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }

        public FinancniCastkaType ObdobiBezneCinnostHlavni {
            get {
                return this.obdobiBezneCinnostHlavniField;
            }
            set {
                this.obdobiBezneCinnostHlavniField = value;
            }
        }

        public FinancniCastkaType ObdobiBezneCinnostHospodarska {
            get {
                return this.obdobiBezneCinnostHospodarskaField;
            }
            set {
                this.obdobiBezneCinnostHospodarskaField = value;
            }
        }

        public FinancniCastkaType ObdobiMinuleCinnostHlavni {
            get {
                return this.obdobiMinuleCinnostHlavniField;
            }
            set {
                this.obdobiMinuleCinnostHlavniField = value;
            }
        }

        public FinancniCastkaType ObdobiMinuleCinnostHospodarska {
            get {
                return this.obdobiMinuleCinnostHospodarskaField;
            }
            set {
                this.obdobiMinuleCinnostHospodarskaField = value;
            }
        }
    }
}
