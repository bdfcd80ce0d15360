namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://nsess.public.cz/erms/v_02_00")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("ce20e934-5fb1-4b36-8934-9a62082aa096")]
    [Microsoft.VisualBasic.ComClass("8A875789-C14A-48E2-BCB6-3A351A80F02E", 
        "0A8470D1-5C6D-46C3-A451-D391FC8846BB", "80295492-DB03-4ABE-9024-863EA0D6DA9F")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Interfaces.ItZmocneni))]
    public class tZmocneni : Interfaces.ItZmocneni {
        private string legalTitleLawField;
        private string legalTitleYearField;
        private string legalTitleSectField;
        private string legalTitleParField;
        private string legalTitlePointField;

        public tZmocneni() {
            this.LegalTitleLaw = "";
            this.LegalTitlePar = "";
            this.LegalTitlePoint = "";
            this.LegalTitleSect = "";
            this.LegalTitleYear = "";
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="integer")]
        public string LegalTitleLaw {
            get {
                return this.legalTitleLawField;
            }
            set {
                this.legalTitleLawField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="integer")]
        public string LegalTitleYear {
            get {
                return this.legalTitleYearField;
            }
            set {
                this.legalTitleYearField = value;
            }
        }
        
        public string LegalTitleSect {
            get {
                return this.legalTitleSectField;
            }
            set {
                this.legalTitleSectField = value;
            }
        }
        
        public string LegalTitlePar {
            get {
                return this.legalTitleParField;
            }
            set {
                this.legalTitleParField = value;
            }
        }
        
        public string LegalTitlePoint {
            get {
                return this.legalTitlePointField;
            }
            set {
                this.legalTitlePointField = value;
            }
        }
    }
}
