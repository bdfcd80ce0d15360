namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://nsess.public.cz/erms/v_02_00")]
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    [System.Runtime.InteropServices.GuidAttribute("bbaba96e-81c8-4b02-b79e-00cfd96d3ad9")]
    [Microsoft.VisualBasic.ComClass("82B2357C-83D9-490F-8AE1-176292EAC22D", 
        "90F4B8FD-40D3-4209-B7A9-628CC1AF582A", "D83F9629-3030-49C1-9B3F-F6146A1C11B7")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(Interfaces.ItVecnaSkupina))]
    public class tVecnaSkupina : Interfaces.ItVecnaSkupina {
        private object[] itemsField;

        private ItemsChoiceType[] itemsElementNameField;

        public tVecnaSkupina() {
            this.itemsElementNameField = new ItemsChoiceType[0];
        }

        public void AddItemsElementName(ItemsChoiceType itemsElementName) {
            System.Array.Resize<ItemsChoiceType>(ref this.itemsElementNameField, this.itemsElementNameField.Length + 1);
            this.itemsElementNameField[this.itemsElementNameField.Length - 1] = itemsElementName;
        }

        [System.Xml.Serialization.XmlElementAttribute("Identifikator", typeof(tIdentifikator))]
        [System.Xml.Serialization.XmlElementAttribute("SpisovyPlan", typeof(string))]
        [System.Xml.Serialization.XmlElementAttribute("SpisovyZnak", typeof(string))]
        [System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName")]
        public object[] Items {
            get {
                return this.itemsField;
            }
            set {
                this.itemsField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("ItemsElementName")]
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public ItemsChoiceType[] ItemsElementName {
            get {
                return this.itemsElementNameField;
            }
            set {
                this.itemsElementNameField = value;
            }
        }
    }
}
