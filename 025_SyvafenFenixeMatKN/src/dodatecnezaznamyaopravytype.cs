namespace Syvafen.Fenix.eMatKN {
    using System;
    using System.Xml.Serialization;
    
    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("F33DC3CE-6609-423D-875E-2D51FCA2FECB", "E890080A-C40E-4A36-BA26-A6637FBA6F86", "491B7B1A-548F-4B98-8222-5F9BF89FD29D")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Syvafen.Fenix.eMatKN.Interfaces.Idodatecnezaznamyaopravytype))]
    public class dodatecnezaznamyaopravytype : Syvafen.Fenix.eMatKN.Interfaces.Idodatecnezaznamyaopravytype
    {
        
        private kvalitaudajetype textField;
        
        private System.DateTime datumField;
        
        private matrikartype matrikarField;
        
        private bool poznamkaField;
        
        private string poradoveCisloField;

        public dodatecnezaznamyaopravytype()
        {
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public kvalitaudajetype text {
            get {
                return this.textField;
            }
            set {
                this.textField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType="date")]
        public System.DateTime datum {
            get {
                return this.datumField;
            }
            set {
                this.datumField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public matrikartype matrikar {
            get {
                return this.matrikarField;
            }
            set {
                this.matrikarField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool poznamka {
            get {
                return this.poznamkaField;
            }
            set {
                this.poznamkaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="integer")]
        public string poradoveCislo {
            get {
                return this.poradoveCisloField;
            }
            set {
                this.poradoveCisloField = value;
            }
        }
    }
}
