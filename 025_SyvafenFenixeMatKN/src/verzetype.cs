namespace Syvafen.Fenix.eMatKN
{

    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("6692CD36-DFED-40E7-92E4-193E58D98834", "32F3F3E0-E1CE-4A1A-917E-D5E703ADC726", "371808CD-A886-4275-84D4-CA261EB708BD")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Syvafen.Fenix.eMatKN.Interfaces.Iverzetype))]
    public class verzetype : Syvafen.Fenix.eMatKN.Interfaces.Iverzetype
    {

        private ditetype diteField;

        private rodictype otecField;

        private rodictype matkaField;

        private poznamkatype[] zaznamyAOpravyPredPodpisemField;

        private System.DateTime datumProvedeniZapisuField;

        private matrikartype matrikarField;

        private dodatecnezaznamyaopravytype[] dodatecneZaznamyAOpravyField;

        private string cisloVerzeField;

        public verzetype()
        {
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public ditetype dite
        {
            get
            {
                return this.diteField;
            }
            set
            {
                this.diteField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public rodictype otec
        {
            get
            {
                return this.otecField;
            }
            set
            {
                this.otecField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public rodictype matka
        {
            get
            {
                return this.matkaField;
            }
            set
            {
                this.matkaField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("zaznamyAOpravyPredPodpisem", Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public poznamkatype[] zaznamyAOpravyPredPodpisem
        {
            get
            {
                return this.zaznamyAOpravyPredPodpisemField;
            }
            set
            {
                this.zaznamyAOpravyPredPodpisemField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified, DataType = "date")]
        public System.DateTime datumProvedeniZapisu
        {
            get
            {
                return this.datumProvedeniZapisuField;
            }
            set
            {
                this.datumProvedeniZapisuField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form = System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public matrikartype matrikar
        {
            get
            {
                return this.matrikarField;
            }
            set
            {
                this.matrikarField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("dodatecneZaznamyAOpravy", Form = System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable = true)]
        public dodatecnezaznamyaopravytype[] dodatecneZaznamyAOpravy
        {
            get
            {
                return this.dodatecneZaznamyAOpravyField;
            }
            set
            {
                this.dodatecneZaznamyAOpravyField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType = "integer")]
        public string cisloVerze
        {
            get
            {
                return this.cisloVerzeField;
            }
            set
            {
                this.cisloVerzeField = value;
            }
        }


        public void ZaznamyAOpravyPredPodpisemFielddAdd(poznamkatype poznamka)
        {
            if (this.zaznamyAOpravyPredPodpisemField == null)
            {
                this.zaznamyAOpravyPredPodpisemField=new poznamkatype[1];
                this.zaznamyAOpravyPredPodpisemField[0]=poznamka;
            }
            else
            {
                int length=this.zaznamyAOpravyPredPodpisemField.Length;
                poznamkatype[] newzaznamy=new poznamkatype[length+1];
                System.Array.Copy(this.zaznamyAOpravyPredPodpisemField,newzaznamy,length);
                newzaznamy[length]=poznamka;
                this.zaznamyAOpravyPredPodpisemField=newzaznamy;   
            }
        }


        public void DodatecneZaznamyAOpravyFieldAdd( dodatecnezaznamyaopravytype dodatecnezaznamy)
        {
            if (this.dodatecneZaznamyAOpravyField==null)
            {
                this.dodatecneZaznamyAOpravyField=new dodatecnezaznamyaopravytype[1];
                this.dodatecneZaznamyAOpravyField[0]=dodatecnezaznamy;
            }
            else
            {
                int length=this.dodatecneZaznamyAOpravyField.Length;
                dodatecnezaznamyaopravytype[] newdodatecnezaznamyaop=new dodatecnezaznamyaopravytype[length+1];
                System.Array.Copy(this.dodatecneZaznamyAOpravyField,newdodatecnezaznamyaop,length);
                newdodatecnezaznamyaop[length]=dodatecnezaznamy;
                this.dodatecneZaznamyAOpravyField=newdodatecnezaznamyaop;
            }
        }
    }
}
