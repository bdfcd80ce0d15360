namespace Syvafen.Fenix.eMatKN
{
    using System;
    using System.Xml.Serialization;


    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("6DF73597-4418-492C-AB9E-B92247BE591A", "F9AD2AA4-6058-439B-B418-C1FBB41B6B0C", "92E6E6DC-A353-4A08-A5C6-2BAB608CD851")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Syvafen.Fenix.eMatKN.Interfaces.Iknihanarozenitype))]
    public class knihanarozenitype : Syvafen.Fenix.eMatKN.Interfaces.Iknihanarozenitype {
        
        private knihaidentifikacetype knihaIdentifikaceField;
        
        private zaznamtype[] zaznamField;
        
        private string knihaidField;

        public knihanarozenitype()
        {
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public knihaidentifikacetype knihaIdentifikace {
            get {
                return this.knihaIdentifikaceField;
            }
            set {
                this.knihaIdentifikaceField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("zaznam", Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public zaznamtype[] zaznam {
            get {
                return this.zaznamField;
            }
            set {
                this.zaznamField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string knihaid {
            get {
                return this.knihaidField;
            }
            set {
                this.knihaidField = value;
            }
        }



        public string KnihaNewGuid(bool emptyGuid)
        {

            if (!emptyGuid) return System.Guid.NewGuid().ToString();

            return System.Guid.Empty.ToString();

        }

        /// <summary>
        /// Přidá záznam na konec pole záznamů
        /// </summary>
        /// <param name="zaznam">přidávaný záznam</param>
        public void ZaznamFieldAdd(zaznamtype zaznam)
        {
            if (this.zaznamField == null)
            {
                this.zaznamField = new zaznamtype[1];
                this.zaznamField[0] = zaznam;
            }
            else
            {
                int length = this.zaznamField.Length;
                zaznamtype[] newArray = new zaznamtype[length + 1];
                System.Array.Copy(this.zaznamField, newArray, length);
                newArray[length] = zaznam;
                this.zaznamField = newArray;
            }

           
            }
    }
}
