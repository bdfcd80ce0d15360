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
    public class VykazFin112SFUctyBankovniStavyAObratyVykazRadek {
        private nazevType3 ucetNazevField;

        private radekCisloCastIVType radekCisloField;

        private FinancniCastkaType stavPocatecniField;

        private FinancniCastkaType stavKonecObdobiField;

        private FinancniCastkaType zmenaStavuField;

        public nazevType3 UcetNazev {
            get {
                return this.ucetNazevField;
            }
            set {
                this.ucetNazevField = value;
            }
        }

        public radekCisloCastIVType RadekCislo {
            get {
                return this.radekCisloField;
            }
            set {
                this.radekCisloField = value;
            }
        }

        public FinancniCastkaType StavPocatecni {
            get {
                return this.stavPocatecniField;
            }
            set {
                this.stavPocatecniField = value;
            }
        }

        public FinancniCastkaType StavKonecObdobi {
            get {
                return this.stavKonecObdobiField;
            }
            set {
                this.stavKonecObdobiField = value;
            }
        }

        public FinancniCastkaType ZmenaStavu {
            get {
                return this.zmenaStavuField;
            }
            set {
                this.zmenaStavuField = value;
            }
        }
    }
}
