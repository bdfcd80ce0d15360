#pragma warning disable 1591

namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System.Xml.Serialization;
    using Fenix.SpisovaSluzba.Konektor.Interfaces;

    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Microsoft.VisualBasic.ComClass("5F5850CD-9215-48FB-BD69-8D93D862FE6A", "AD091D61-4629-4B30-B582-72124BC1E3C6", "55649DBF-CD32-495E-BEEB-EC380B1C6DD7")]
    [System.Runtime.InteropServices.Guid("0fd64838-24b1-4e6d-b502-c227d4d477c7")]
    [System.Runtime.InteropServices.ComVisible(true)]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(ItFileLink))]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://nsess.public.cz/erms/v_02_00")]
    public class tFileLink : Interfaces.ItFileLink {

        private tIdentifikator identifikatorField;

        private tFileLinkDmFileMetaType dmFileMetaTypeField;

        private string dmFileGuidField;

        private string dmUpFileGuidField;

        private string dmFileDescrField;

        private tFileLinkDmFinalniVerze dmFinalniVerzeField;

        private bool dmFinalniVerzeFieldSpecified;

        public tFileLink() {
            this.dmFileGuidField = "";
            this.dmUpFileGuidField = "";
            this.dmFileDescrField = "";
        }
        
        public tIdentifikator Identifikator {
            get {
                return this.identifikatorField;
            }
            set {
                this.identifikatorField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public tFileLinkDmFileMetaType dmFileMetaType {
            get {
                return this.dmFileMetaTypeField;
            }
            set {
                this.dmFileMetaTypeField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string dmFileGuid {
            get {
                return this.dmFileGuidField;
            }
            set {
                this.dmFileGuidField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string dmUpFileGuid {
            get {
                return this.dmUpFileGuidField;
            }
            set {
                this.dmUpFileGuidField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string dmFileDescr {
            get {
                return this.dmFileDescrField;
            }
            set {
                this.dmFileDescrField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public tFileLinkDmFinalniVerze dmFinalniVerze {
            get {
                return this.dmFinalniVerzeField;
            }
            set {
                this.dmFinalniVerzeField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool dmFinalniVerzeSpecified {
            get {
                return this.dmFinalniVerzeFieldSpecified;
            }
            set {
                this.dmFinalniVerzeFieldSpecified = value;
            }
        }
    }
}

#pragma warning restore 1591
