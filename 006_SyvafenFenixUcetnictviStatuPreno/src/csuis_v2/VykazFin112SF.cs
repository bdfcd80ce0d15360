using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class VykazFin112SF
    {

        private VykazHlavickaType vykazHlavickaField;

        private VykazFin112SFVykazRadek[] prijmyRozpoctoveField;

        private VykazFin112SFVykazRadek1[] vydajeRozpoctoveField;

        private VykazFin112SFVykazRadek2[] rekapitulacePrijmyVydajeField;

        private VykazFin112SFUctyBankovniStavyAObraty uctyBankovniStavyAObratyField;

        private TransferyPujckyPoskytnuteTypeVykazRadek[] transferyPujckyPoskytnuteField;

        /// <remarks/>
        public VykazHlavickaType VykazHlavicka
        {
            get
            {
                return this.vykazHlavickaField;
            }
            set
            {
                this.vykazHlavickaField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable = false)]
        public VykazFin112SFVykazRadek[] PrijmyRozpoctove
        {
            get
            {
                return this.prijmyRozpoctoveField;
            }
            set
            {
                this.prijmyRozpoctoveField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable = false)]
        public VykazFin112SFVykazRadek1[] VydajeRozpoctove
        {
            get
            {
                return this.vydajeRozpoctoveField;
            }
            set
            {
                this.vydajeRozpoctoveField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable = false)]
        public VykazFin112SFVykazRadek2[] RekapitulacePrijmyVydaje
        {
            get
            {
                return this.rekapitulacePrijmyVydajeField;
            }
            set
            {
                this.rekapitulacePrijmyVydajeField = value;
            }
        }

        /// <remarks/>
        public VykazFin112SFUctyBankovniStavyAObraty UctyBankovniStavyAObraty
        {
            get
            {
                return this.uctyBankovniStavyAObratyField;
            }
            set
            {
                this.uctyBankovniStavyAObratyField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable = false)]
        public TransferyPujckyPoskytnuteTypeVykazRadek[] TransferyPujckyPoskytnute
        {
            get
            {
                return this.transferyPujckyPoskytnuteField;
            }
            set
            {
                this.transferyPujckyPoskytnuteField = value;
            }
        }
    }
}
