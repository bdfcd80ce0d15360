using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox39 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Risre:v1")]
    public class RozpoctoveOpatreniPolozkaType {
        
        private RozpoctoveOpatreniPolozkaCisloType cisloField;
        
        private CastkaType castkaField;
        
        private PolozkaRozpoctovaType polozkaRozpoctovaField;
        
        private MistoFinancniType mistoFinancniField;
        
        private ZdrojType1 zdrojField;
        
        private Ucel1Type ucelField;
        
        private EdsSmvsAkce1Type edsSmvsAkceField;
        
        private ParagrafType paragrafField;
        
        private RozpocetDruhType rozpocetDruhField;
        
        private StrukturaPrijmovaVydajovaType strukturaPrijmovaVydajovaField;
        
        private EdsSmvsDokladCislo1Type edsSmvsDokladCisloField;
        
        private RozpoctoveOpatreniPolozkaTextType textField;
        
        private NarokDruhType narokDruhField;

        public RozpoctoveOpatreniPolozkaCisloType Cislo {
            get {
                return this.cisloField;
            }
            set {
                this.cisloField = value;
            }
        }


        public CastkaType Castka {
            get {
                return this.castkaField;
            }
            set {
                this.castkaField = value;
            }
        }


        public PolozkaRozpoctovaType PolozkaRozpoctova {
            get {
                return this.polozkaRozpoctovaField;
            }
            set {
                this.polozkaRozpoctovaField = value;
            }
        }


        public MistoFinancniType MistoFinancni {
            get {
                return this.mistoFinancniField;
            }
            set {
                this.mistoFinancniField = value;
            }
        }


        public ZdrojType1 Zdroj {
            get {
                return this.zdrojField;
            }
            set {
                this.zdrojField = value;
            }
        }


        public Ucel1Type Ucel {
            get {
                return this.ucelField;
            }
            set {
                this.ucelField = value;
            }
        }


        public EdsSmvsAkce1Type EdsSmvsAkce {
            get {
                return this.edsSmvsAkceField;
            }
            set {
                this.edsSmvsAkceField = value;
            }
        }


        public ParagrafType Paragraf {
            get {
                return this.paragrafField;
            }
            set {
                this.paragrafField = value;
            }
        }


        public RozpocetDruhType RozpocetDruh {
            get {
                return this.rozpocetDruhField;
            }
            set {
                this.rozpocetDruhField = value;
            }
        }

        public StrukturaPrijmovaVydajovaType StrukturaPrijmovaVydajova {
            get {
                return this.strukturaPrijmovaVydajovaField;
            }
            set {
                this.strukturaPrijmovaVydajovaField = value;
            }
        }


        public EdsSmvsDokladCislo1Type EdsSmvsDokladCislo {
            get {
                return this.edsSmvsDokladCisloField;
            }
            set {
                this.edsSmvsDokladCisloField = value;
            }
        }


        public RozpoctoveOpatreniPolozkaTextType Text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }


        public NarokDruhType NarokDruh {
            get {
                return this.narokDruhField;
            }
            set {
                this.narokDruhField = value;
            }
        }
    }
}
