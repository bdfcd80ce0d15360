namespace Syvafen.Fenix.Cuzk.WSCzukCiselnik {
    using System.Xml.Serialization;

    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamCiselnikuRequestType : object, System.ComponentModel.INotifyPropertyChanged {
        
        private System.DateTime zmenyOdField;
        
        private bool zmenyOdFieldSpecified;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date", Order=0)]
        public System.DateTime zmenyOd {
            get {
                return this.zmenyOdField;
            }
            set {
                this.zmenyOdField = value;
                this.RaisePropertyChanged("zmenyOd");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool zmenyOdSpecified {
            get {
                return this.zmenyOdFieldSpecified;
            }
            set {
                this.zmenyOdFieldSpecified = value;
                this.RaisePropertyChanged("zmenyOdSpecified");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class CharakteristikaOSType : object, System.ComponentModel.INotifyPropertyChanged {
        
        private string kodField;
        
        private string nazevField;
        
        private string zkratkaField;
        
        private string zkratkaALVField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger", Order=0)]
        public string kod {
            get {
                return this.kodField;
            }
            set {
                this.kodField = value;
                this.RaisePropertyChanged("kod");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public string nazev {
            get {
                return this.nazevField;
            }
            set {
                this.nazevField = value;
                this.RaisePropertyChanged("nazev");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=2)]
        public string zkratka {
            get {
                return this.zkratkaField;
            }
            set {
                this.zkratkaField = value;
                this.RaisePropertyChanged("zkratka");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=3)]
        public string zkratkaALV {
            get {
                return this.zkratkaALVField;
            }
            set {
                this.zkratkaALVField = value;
                this.RaisePropertyChanged("zkratkaALV");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamCharakteristikOSResponseType : object, System.ComponentModel.INotifyPropertyChanged {
        
        private ZpravaServeruType[] vysledekField;
        
        private CharakteristikaOSType[] charakteristikaOSField;
        
        private System.DateTime posledniAktualizaceCiselnikuField;
        
        private bool posledniAktualizaceCiselnikuFieldSpecified;
        
        [System.Xml.Serialization.XmlArrayAttribute(Order=0)]
        [System.Xml.Serialization.XmlArrayItemAttribute("zprava", Namespace="http://katastr.cuzk.cz/commonTypes/v2.8", IsNullable=false)]
        public ZpravaServeruType[] vysledek {
            get {
                return this.vysledekField;
            }
            set {
                this.vysledekField = value;
                this.RaisePropertyChanged("vysledek");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("charakteristikaOS", Order=1)]
        public CharakteristikaOSType[] charakteristikaOS {
            get {
                return this.charakteristikaOSField;
            }
            set {
                this.charakteristikaOSField = value;
                this.RaisePropertyChanged("charakteristikaOS");
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="date")]
        public System.DateTime posledniAktualizaceCiselniku {
            get {
                return this.posledniAktualizaceCiselnikuField;
            }
            set {
                this.posledniAktualizaceCiselnikuField = value;
                this.RaisePropertyChanged("posledniAktualizaceCiselniku");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool posledniAktualizaceCiselnikuSpecified {
            get {
                return this.posledniAktualizaceCiselnikuFieldSpecified;
            }
            set {
                this.posledniAktualizaceCiselnikuFieldSpecified = value;
                this.RaisePropertyChanged("posledniAktualizaceCiselnikuSpecified");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/commonTypes/v2.8")]
    public partial class ZpravaServeruType : object, System.ComponentModel.INotifyPropertyChanged {
        
        private string kodField;
        
        private ZpravaServeruTypeType urovenField;
        
        private string valueField;
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="nonNegativeInteger")]
        public string kod {
            get {
                return this.kodField;
            }
            set {
                this.kodField = value;
                this.RaisePropertyChanged("kod");
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public ZpravaServeruTypeType uroven {
            get {
                return this.urovenField;
            }
            set {
                this.urovenField = value;
                this.RaisePropertyChanged("uroven");
            }
        }
        
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value {
            get {
                return this.valueField;
            }
            set {
                this.valueField = value;
                this.RaisePropertyChanged("Value");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamCharakteristikOSRequestType : object, System.ComponentModel.INotifyPropertyChanged {
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamTypParcelyResponseType : object, System.ComponentModel.INotifyPropertyChanged {
        
        private ZpravaServeruType[] vysledekField;
        
        private SeznamTypParcelyResponseTypeTypParcely[] typParcelyField;
        
        private System.DateTime posledniAktualizaceCiselnikuField;
        
        private bool posledniAktualizaceCiselnikuFieldSpecified;
        
        [System.Xml.Serialization.XmlArrayAttribute(Order=0)]
        [System.Xml.Serialization.XmlArrayItemAttribute("zprava", Namespace="http://katastr.cuzk.cz/commonTypes/v2.8", IsNullable=false)]
        public ZpravaServeruType[] vysledek {
            get {
                return this.vysledekField;
            }
            set {
                this.vysledekField = value;
                this.RaisePropertyChanged("vysledek");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("typParcely", Order=1)]
        public SeznamTypParcelyResponseTypeTypParcely[] typParcely {
            get {
                return this.typParcelyField;
            }
            set {
                this.typParcelyField = value;
                this.RaisePropertyChanged("typParcely");
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="date")]
        public System.DateTime posledniAktualizaceCiselniku {
            get {
                return this.posledniAktualizaceCiselnikuField;
            }
            set {
                this.posledniAktualizaceCiselnikuField = value;
                this.RaisePropertyChanged("posledniAktualizaceCiselniku");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool posledniAktualizaceCiselnikuSpecified {
            get {
                return this.posledniAktualizaceCiselnikuFieldSpecified;
            }
            set {
                this.posledniAktualizaceCiselnikuFieldSpecified = value;
                this.RaisePropertyChanged("posledniAktualizaceCiselnikuSpecified");
            }
        }
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
}
