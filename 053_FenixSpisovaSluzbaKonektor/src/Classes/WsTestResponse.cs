using System;

namespace Fenix.SpisovaSluzba.Konektor.Classes {
    [Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://nsess.public.cz/erms/v_02_00")]
    [System.Xml.Serialization.XmlRootAttribute(Namespace="http://nsess.public.cz/erms/v_02_00", IsNullable=false)]
    public class WsTestResponse {
        private string wsTestIdField;

        private WsTestResponsePosledniPrijataDavka posledniPrijataDavkaField;

        private WsTestResponsePosledniOdeslanaDavka posledniOdeslanaDavkaField;

        private tOperaceStatus operaceStatusField;

        public string WsTestId {
            get {
                return this.wsTestIdField;
            }
            set {
                this.wsTestIdField = value;
            }
        }

        public WsTestResponsePosledniPrijataDavka PosledniPrijataDavka {
            get {
                return this.posledniPrijataDavkaField;
            }
            set {
                this.posledniPrijataDavkaField = value;
            }
        }

        public WsTestResponsePosledniOdeslanaDavka PosledniOdeslanaDavka {
            get {
                return this.posledniOdeslanaDavkaField;
            }
            set {
                this.posledniOdeslanaDavkaField = value;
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

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://nsess.public.cz/erms/v_02_00")]
    public class WsTestResponsePosledniPrijataDavka {
        
        private ulong cisloField;
        
        private WsTestResponsePosledniPrijataDavkaStav stavField;

        public ulong Cislo {
            get {
                return this.cisloField;
            }
            set {
                this.cisloField = value;
            }
        }

        public WsTestResponsePosledniPrijataDavkaStav Stav {
            get {
                return this.stavField;
            }
            set {
                this.stavField = value;
            }
        }
    }

    [Serializable()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3761.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://nsess.public.cz/erms/v_02_00")]
    public class WsTestResponsePosledniOdeslanaDavka {
        
        private ulong cisloField;
        
        private WsTestResponsePosledniOdeslanaDavkaStav stavField;

        public ulong Cislo {
            get {
                return this.cisloField;
            }
            set {
                this.cisloField = value;
            }
        }
       
        public WsTestResponsePosledniOdeslanaDavkaStav Stav {
            get {
                return this.stavField;
            }
            set {
                this.stavField = value;
            }
        }
    }
}
