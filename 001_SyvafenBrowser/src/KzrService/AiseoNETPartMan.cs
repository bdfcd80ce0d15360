namespace Syvafen.Browser.KzrService {
    using System.Runtime.Serialization;
    
    
    /// <summary>
    /// Třída partnera v manželství
    /// </summary>
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business", Name="AiseoNETPartMan")]
    [System.SerializableAttribute()]
    public class AiseoNETPartMan : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private bool JeManzelstviField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.KzrService.AiseoNETMistoNarozeniUmrti MistoPartManField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.KzrService.AiseoNETVazebniOsoba PartManField;

        [global::System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData {
            get {
                return this.extensionDataField;
            }
            set {
                this.extensionDataField = value;
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public bool JeManzelstvi {
            get {
                return this.JeManzelstviField;
            }
            set {
                if ((this.JeManzelstviField.Equals(value) != true)) {
                    this.JeManzelstviField = value;
                    this.RaisePropertyChanged("JeManzelstvi");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public Syvafen.Browser.KzrService.AiseoNETMistoNarozeniUmrti MistoPartMan {
            get {
                return this.MistoPartManField;
            }
            set {
                if ((object.ReferenceEquals(this.MistoPartManField, value) != true)) {
                    this.MistoPartManField = value;
                    this.RaisePropertyChanged("MistoPartMan");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public Syvafen.Browser.KzrService.AiseoNETVazebniOsoba PartMan {
            get {
                return this.PartManField;
            }
            set {
                if ((object.ReferenceEquals(this.PartManField, value) != true)) {
                    this.PartManField = value;
                    this.RaisePropertyChanged("PartMan");
                }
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
