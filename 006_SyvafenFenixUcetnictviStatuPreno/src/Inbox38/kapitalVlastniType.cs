namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38
{
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1")]
    public class kapitalVlastniType
    {
        private KapitalVlastniSoucetType kapitalVlastniSoucetField;

        private jmeniZakladniType jmeniZakladniField;

        private rozdilyOcenovaciType rozdilyOcenovaciField;

        private fondyKapitaloveOstatniType fondyKapitaloveOstatniField;

        private fondyZiskOstatniType fondyZiskOstatniField;

        private fondyPojisteniZdravotniVerejneType fondyPojisteniZdravotniVerejneField;

        private VysledekHospodareniType vysledekHospodareniField;

        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public KapitalVlastniSoucetType KapitalVlastniSoucet {
            get {
                return this.kapitalVlastniSoucetField;
            }
            set {
                this.kapitalVlastniSoucetField = value;
            }
        }

        public jmeniZakladniType JmeniZakladni {
            get {
                return this.jmeniZakladniField;
            }
            set {
                this.jmeniZakladniField = value;
            }
        }

        public rozdilyOcenovaciType RozdilyOcenovaci {
            get {
                return this.rozdilyOcenovaciField;
            }
            set {
                this.rozdilyOcenovaciField = value;
            }
        }

        public fondyKapitaloveOstatniType FondyKapitaloveOstatni {
            get {
                return this.fondyKapitaloveOstatniField;
            }
            set {
                this.fondyKapitaloveOstatniField = value;
            }
        }

        public fondyZiskOstatniType FondyZiskOstatni {
            get {
                return this.fondyZiskOstatniField;
            }
            set {
                this.fondyZiskOstatniField = value;
            }
        }

        public fondyPojisteniZdravotniVerejneType FondyPojisteniZdravotniVerejne {
            get {
                return this.fondyPojisteniZdravotniVerejneField;
            }
            set {
                this.fondyPojisteniZdravotniVerejneField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public VysledekHospodareniType VysledekHospodareni {
            get {
                return this.vysledekHospodareniField;
            }
            set {
                this.vysledekHospodareniField = value;
            }
        }
    }
}
