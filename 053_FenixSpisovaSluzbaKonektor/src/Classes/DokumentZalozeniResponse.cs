using System;

namespace Fenix.SpisovaSluzba.Konektor.Classes {
    [Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "http://nsess.public.cz/erms/v_02_00")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace = "http://nsess.public.cz/erms/v_02_00", IsNullable = false)]
    public class DokumentZalozeniResponse {
        
        private tProfilDokumentu profilDokumentuField;
        
        private tOperaceStatus operaceStatusField;

        public tProfilDokumentu ProfilDokumentu {
            get {
                return this.profilDokumentuField;
            }
            set {
                this.profilDokumentuField = value;
            }
        }
        
        public tOperaceStatus OperaceStatus {
            get {
                return this.operaceStatusField;
            }
            set {
                this.operaceStatusField = value;
            }
        }
    }
}
