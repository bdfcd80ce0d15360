namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38
{
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1")]
    public class castType
    {
        private prostredkyPenezniFondyType prostredkyPenezniFondyField;

        private prostredkyPenezniStavPocatekType prostredkyPenezniStavPocatekField;

        private prijmyType prijmyField;

        private vydajeType vydajeField;

        private prostredkyPenezniZmenaStavuType prostredkyPenezniZmenaStavuField;

        private prostredkyPenezniStavOkamzikSestaveniDenRozvahovyType prostredkyPenezniStavOkamzikSestaveniDenRozvahovyField;

        public prostredkyPenezniFondyType ProstredkyPenezniFondy {
            get {
                return this.prostredkyPenezniFondyField;
            }
            set {
                this.prostredkyPenezniFondyField = value;
            }
        }

        public prostredkyPenezniStavPocatekType ProstredkyPenezniStavPocatek {
            get {
                return this.prostredkyPenezniStavPocatekField;
            }
            set {
                this.prostredkyPenezniStavPocatekField = value;
            }
        }

        public prijmyType Prijmy {
            get {
                return this.prijmyField;
            }
            set {
                this.prijmyField = value;
            }
        }

        public vydajeType Vydaje {
            get {
                return this.vydajeField;
            }
            set {
                this.vydajeField = value;
            }
        }

        public prostredkyPenezniZmenaStavuType ProstredkyPenezniZmenaStavu {
            get {
                return this.prostredkyPenezniZmenaStavuField;
            }
            set {
                this.prostredkyPenezniZmenaStavuField = value;
            }
        }

        public prostredkyPenezniStavOkamzikSestaveniDenRozvahovyType ProstredkyPenezniStavOkamzikSestaveniDenRozvahovy {
            get {
                return this.prostredkyPenezniStavOkamzikSestaveniDenRozvahovyField;
            }
            set {
                this.prostredkyPenezniStavOkamzikSestaveniDenRozvahovyField = value;
            }
        }
    }
}
