namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43 {
    using System.Xml.Serialization;
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")]
    public class SeznamUJDKCS {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private JednotkyUcetniPrehledType jednotkyUcetniPrehledField;
        
        private SpoluvlastnikType[] spoluvlastniciPrehledField;
        
        private DobrovolnySvazekObciClenType[] dobrovolnySvazekObciClenovePrehledField;

        public VykazKonsolidacniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }

        public JednotkyUcetniPrehledType JednotkyUcetniPrehled {
            get {
                return this.jednotkyUcetniPrehledField;
            }
            set {
                this.jednotkyUcetniPrehledField = value;
            }
        }

        [System.Xml.Serialization.XmlArrayItemAttribute("Spoluvlastnik", IsNullable=false)]
        public SpoluvlastnikType[] SpoluvlastniciPrehled {
            get {
                return this.spoluvlastniciPrehledField;
            }
            set {
                this.spoluvlastniciPrehledField = value;
            }
        }

        [System.Xml.Serialization.XmlArrayItemAttribute("DobrovolnySvazekObciClen", IsNullable=false)]
        public DobrovolnySvazekObciClenType[] DobrovolnySvazekObciClenovePrehled {
            get {
                return this.dobrovolnySvazekObciClenovePrehledField;
            }
            set {
                this.dobrovolnySvazekObciClenovePrehledField = value;
            }
        }
    }
}
