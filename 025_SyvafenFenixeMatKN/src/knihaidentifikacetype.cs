namespace Syvafen.Fenix.eMatKN
{
    using System.Xml.Serialization;
    
    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("C135A718-F3FC-4F43-9631-3CF966B9D938", "7B53B94A-5F6E-4A01-AF99-2306F28FD27E", "D31853A5-5B25-445A-9CFE-A6296D3E118D")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Syvafen.Fenix.eMatKN.Interfaces.Iknihaidentifikacetype))]
    public class knihaidentifikacetype : Syvafen.Fenix.eMatKN.Interfaces.Iknihaidentifikacetype{
        
        private string druhField;
        
        private string nazevMatricnihoUraduField;
        
        private string okresField;
        
        private string vedenaProField;
        
        private string zujidField;

        public knihaidentifikacetype()
        {
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string druh {
            get {
                return this.druhField;
            }
            set {
                this.druhField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string nazevMatricnihoUradu {
            get {
                return this.nazevMatricnihoUraduField;
            }
            set {
                this.nazevMatricnihoUraduField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable=true)]
        public string okres {
            get {
                return this.okresField;
            }
            set {
                this.okresField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public string vedenaPro {
            get {
                return this.vedenaProField;
            }
            set {
                this.vedenaProField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string zujid {
            get {
                return this.zujidField;
            }
            set {
                this.zujidField = value;
            }
        }
    }
}
