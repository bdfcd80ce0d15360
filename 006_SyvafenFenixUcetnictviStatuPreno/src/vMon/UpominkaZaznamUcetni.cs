namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    using System.Xml.Serialization;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1")]
    public partial class UpominkaZaznamUcetni {
        
        private SubjektICOType subjektICOField;
        
        private UpominkaTypType upominkaTypField;
        
        private DruhReportuType vykazTypField;
        
        private DatumVykazType datumVykazField;
        
        private DatumXMLOmezenyRozsahType datumOdeslaniZmeskanyField;
        
        private DatumXMLOmezenyRozsahType datumOdeslaniNovyField;
        
        private DatumXMLOmezenyRozsahType datumOdeslaniUpominkyField;
        
        private TextType popisField;
        
        public SubjektICOType SubjektICO {
            get {
                return this.subjektICOField;
            }
            set {
                this.subjektICOField = value;
            }
        }
        
        public UpominkaTypType UpominkaTyp {
            get {
                return this.upominkaTypField;
            }
            set {
                this.upominkaTypField = value;
            }
        }
        
        public DruhReportuType VykazTyp {
            get {
                return this.vykazTypField;
            }
            set {
                this.vykazTypField = value;
            }
        }
        
        public DatumVykazType DatumVykaz {
            get {
                return this.datumVykazField;
            }
            set {
                this.datumVykazField = value;
            }
        }
        
        public DatumXMLOmezenyRozsahType DatumOdeslaniZmeskany {
            get {
                return this.datumOdeslaniZmeskanyField;
            }
            set {
                this.datumOdeslaniZmeskanyField = value;
            }
        }
        
        public DatumXMLOmezenyRozsahType DatumOdeslaniNovy {
            get {
                return this.datumOdeslaniNovyField;
            }
            set {
                this.datumOdeslaniNovyField = value;
            }
        }
        
        public DatumXMLOmezenyRozsahType DatumOdeslaniUpominky {
            get {
                return this.datumOdeslaniUpominkyField;
            }
            set {
                this.datumOdeslaniUpominkyField = value;
            }
        }
        
        public TextType Popis {
            get {
                return this.popisField;
            }
            set {
                this.popisField = value;
            }
        }
    }
}
