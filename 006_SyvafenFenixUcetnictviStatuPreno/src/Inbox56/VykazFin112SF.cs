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
    public class VykazFin112SF {
        private VykazHlavickaType vykazHlavickaField;

        private VykazFin112SFVykazRadek[] prijmyRozpoctoveField;

        private VykazFin112SFVykazRadek1[] vydajeRozpoctoveField;

        private VykazFin112SFVykazRadek2[] rekapitulacePrijmyVydajeField;

        private VykazFin112SFUctyBankovniStavyAObraty uctyBankovniStavyAObratyField;

        private TransferyPujckyPoskytnuteTypeVykazRadek[] transferyPujckyPoskytnuteField;

        public VykazHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }

        [XmlArrayItem("VykazRadek", IsNullable = false)]
        public VykazFin112SFVykazRadek[] PrijmyRozpoctove {
            get {
                return this.prijmyRozpoctoveField;
            }
            set {
                this.prijmyRozpoctoveField = value;
            }
        }

        [XmlArrayItem("VykazRadek", IsNullable = false)]
        public VykazFin112SFVykazRadek1[] VydajeRozpoctove {
            get {
                return this.vydajeRozpoctoveField;
            }
            set {
                this.vydajeRozpoctoveField = value;
            }
        }

        [XmlArrayItem("VykazRadek", IsNullable = false)]
        public VykazFin112SFVykazRadek2[] RekapitulacePrijmyVydaje {
            get {
                return this.rekapitulacePrijmyVydajeField;
            }
            set {
                this.rekapitulacePrijmyVydajeField = value;
            }
        }

        public VykazFin112SFUctyBankovniStavyAObraty UctyBankovniStavyAObraty {
            get {
                return this.uctyBankovniStavyAObratyField;
            }
            set {
                this.uctyBankovniStavyAObratyField = value;
            }
        }

        [XmlArrayItem("VykazRadek", IsNullable = false)]
        public TransferyPujckyPoskytnuteTypeVykazRadek[] TransferyPujckyPoskytnute {
            get {
                return this.transferyPujckyPoskytnuteField;
            }
            set {
                this.transferyPujckyPoskytnuteField = value;
            }
        }
    }
}
