namespace Syvafen.Fenix.eMatKN
{
  
    /// <remarks/>
    [System.SerializableAttribute()]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [Microsoft.VisualBasic.ComClass("A9839456-9865-4f89-B03A-288634CF22BC", "7235EE97-049A-494A-9AE1-62BD1FE3902D", "C7A66FB4-088B-4326-AA0B-3DA7B06A0BE1")]
    [System.Runtime.InteropServices.ComDefaultInterfaceAttribute(typeof(Syvafen.Fenix.eMatKN.Interfaces.Iknihynarozenitype))]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.9037.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlRootAttribute("knihyNarozeni", Namespace="", IsNullable=false)]
    public class knihynarozenitype: Syvafen.Fenix.eMatKN.Interfaces.Iknihynarozenitype {
        
        private knihanarozenitype[] knihaNarozeniField;

        private string matricniuradidField;

        public knihynarozenitype()
        {
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("knihaNarozeni", Form=System.Xml.Schema.XmlSchemaForm.Unqualified)]
        public knihanarozenitype[] knihaNarozeni {
            get {
                return this.knihaNarozeniField;
            }
            set {
                this.knihaNarozeniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string matricniuradid {
            get {
                return this.matricniuradidField;
            }
            set {
                this.matricniuradidField = value;
            }
        }



        public void KnihaNarozeniFieldAdd(knihanarozenitype knihaNarozeni)
        {
            if (this.knihaNarozeniField==null)
            {
                this.knihaNarozeniField=new knihanarozenitype[1];
                this.knihaNarozeniField[0]=knihaNarozeni;
            }
            else
            {
                int length=this.knihaNarozeniField.Length;
                knihanarozenitype[] newArray=new knihanarozenitype[length+1];
                System.Array.Copy(this.knihaNarozeniField,newArray,length);
                newArray[length]=knihaNarozeni;
                this.knihaNarozeniField=newArray;
                
            }
        }
      
        /// <summary>
        /// Serializace do zadané cesty, pokud soubor existuje a je jen pro čtení nebo skrytý, vrátí false
        /// </summary>
        /// <param name="pathAndName">cesta a jméno souboru</param>
        /// <param name="exMessage">chybová zpráva</param>
        /// <returns>true, pokud serializace proběhla</returns>
        public bool SerializeToXml(string pathAndName,out string exMessage)
        {
            exMessage=string.Empty;

            if (System.IO.File.Exists(pathAndName)&& (System.IO.File.GetAttributes(pathAndName).HasFlag(System.IO.FileAttributes.ReadOnly) || 
                System.IO.File.GetAttributes(pathAndName).HasFlag(System.IO.FileAttributes.Hidden))) 
            {
                exMessage= "Chyba při serializaci: Soubor " + pathAndName + " již existuje a nelze přepsat.";
                return false;
            }

          
            //New serializer instance
            System.Xml.Serialization.XmlSerializer serializer = 
            new System.Xml.Serialization.XmlSerializer(typeof(knihynarozenitype));
            
            //serialize and write
            try
            {
                using(System.IO.FileStream stream=new System.IO.FileStream(pathAndName,System.IO.FileMode.Create))
                {
                    serializer.Serialize(stream, this);
                }//using

                return true;
            }
            catch (System.Exception ex)
            {
                exMessage = "Chyba při serializaci: " + ex.Message;
                return false;
            }
            
        }

        
    }




     
}
