namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43 {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")]
    public class VMonitorTyp {

        private object itemField;
        
        [System.Xml.Serialization.XmlElementAttribute("PrehledZpracovaniOdpoved", typeof(PrehledZpracovaniOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("PrehledZpracovaniPozadavek", typeof(PrehledZpracovaniPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamPrirazenychUJOdpoved", typeof(SeznamPrirazenychUJOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamPrirazenychUJPozadavek", typeof(SeznamPrirazenychUJPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamVykazuOdpoved", typeof(SeznamVykazuOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamVykazuPozadavek", typeof(SeznamVykazuPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamZOOdpoved", typeof(SeznamZOOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamZOPozadavek", typeof(SeznamZOPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("StavKRKOdpoved", typeof(StavKRKOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("StavKRKPozadavek", typeof(StavKRKPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("StavKRKPrehledOdpoved", typeof(StavKRKPrehledOdpovedType))]
        [System.Xml.Serialization.XmlElementAttribute("StavKRKPrehledPozadavek", typeof(StavKRKPrehledPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("StavZpracovaniPozadavek", typeof(StavZpracovaniPozadavekType))]
        public object Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
    }
}
