#pragma warning disable 1591

namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;
    using Fenix.SpisovaSluzba.Konektor.Interfaces;

    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Microsoft.VisualBasic.ComClass("18398ED3-2320-453E-BC98-874C29A0531F", "D4E022F6-F0DA-4A18-AC19-ADA4136F7F1E", "AF19741B-7A5E-489C-B895-5BDD6A9B2E43")]
    [System.Runtime.InteropServices.Guid("b0ae8ccc-1d7d-4cc9-a7c6-d2b422a21fe5")]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(ItZasilkaInfoPostovniSluzby))]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://nsess.public.cz/erms/v_02_00")]
    public class tZasilkaInfoPostovniSluzby : Interfaces.ItZasilkaInfoPostovniSluzby {

        private tZasilkaInfoPostovniSluzbyPostovniSluzbaId[] postovniSluzbaIdField;

        private string[] postovniSluzbaTextField;

        public tZasilkaInfoPostovniSluzby() {
            this.postovniSluzbaIdField = new tZasilkaInfoPostovniSluzbyPostovniSluzbaId[0];
            this.postovniSluzbaTextField = new string[0];
        }
        public void AddPostovniSluzbaId(tZasilkaInfoPostovniSluzbyPostovniSluzbaId postovniSluzbaId) {
               System.Array.Resize(ref this.postovniSluzbaIdField, this.postovniSluzbaIdField.Length + 1);
               this.postovniSluzbaIdField[this.postovniSluzbaIdField.Length-1] = postovniSluzbaId;
            }
        
        public void AddPostovniSluzbaText(string postovniSluzbaText) {
               System.Array.Resize(ref this.postovniSluzbaTextField, this.postovniSluzbaTextField.Length + 1);
               this.postovniSluzbaTextField[this.postovniSluzbaTextField.Length-1] = postovniSluzbaText;
            }
        
        [System.Xml.Serialization.XmlElementAttribute("PostovniSluzbaId")]
        public tZasilkaInfoPostovniSluzbyPostovniSluzbaId[] PostovniSluzbaId {
            get {
                return this.postovniSluzbaIdField;
            }
            set {
                this.postovniSluzbaIdField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute("PostovniSluzbaText")]
        public string[] PostovniSluzbaText {
            get {
                return this.postovniSluzbaTextField;
            }
            set {
                this.postovniSluzbaTextField = value;
            }
        }
    }
}

#pragma warning restore 1591
