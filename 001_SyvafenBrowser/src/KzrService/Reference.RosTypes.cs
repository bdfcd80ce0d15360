namespace Syvafen.Browser.KzrService {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.Serialization.DataContractAttribute(Name="RosNETOsobaFiltr", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    public class RosNETOsobaFiltr : Syvafen.Browser.KzrService.RosOsobaFiltr {
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.Serialization.DataContractAttribute(Name="RosNetOsobaSeznam", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    public class RosNetOsobaSeznam : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.KzrService.RosNetOsoba[] SeznamOsobField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.KzrService.Status StatusField;
        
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
        public Syvafen.Browser.KzrService.RosNetOsoba[] SeznamOsob {
            get {
                return this.SeznamOsobField;
            }
            set {
                if ((object.ReferenceEquals(this.SeznamOsobField, value) != true)) {
                    this.SeznamOsobField = value;
                    this.RaisePropertyChanged("SeznamOsob");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Syvafen.Browser.KzrService.Status Status {
            get {
                return this.StatusField;
            }
            set {
                if ((object.ReferenceEquals(this.StatusField, value) != true)) {
                    this.StatusField = value;
                    this.RaisePropertyChanged("Status");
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.Serialization.DataContractAttribute(Name="RosNetOsoba", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    public class RosNetOsoba : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.KzrService.RosNetDatovaSchranka[] DatovaSchrankaColObjField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DatovaSchrankaStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<System.DateTime> DatumAktualizaceField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<System.DateTime> DatumOvereniField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private int IcoField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string IcoStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.KzrService.RosNetOsobaAgendy[] OsobaAgendyColObjField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.KzrService.RosNetPodnikatel PodnikatelObjField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PodnikatelStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<int> PravniFormaKodField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PravniFormaStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<int> PravniStavKodField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PravniStavStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.KzrService.RosNetProvozovna[] ProvozovnaColObjField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ProvozovnyStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.KzrService.Status StatusField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.KzrService.RosNetStatutarniOrgan[] StatutarniOrganColObjField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string StatutarniOrganyStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private int TypOsobyField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string TypOsobyStavField;
        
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
        public Syvafen.Browser.KzrService.RosNetDatovaSchranka[] DatovaSchrankaColObj {
            get {
                return this.DatovaSchrankaColObjField;
            }
            set {
                if ((object.ReferenceEquals(this.DatovaSchrankaColObjField, value) != true)) {
                    this.DatovaSchrankaColObjField = value;
                    this.RaisePropertyChanged("DatovaSchrankaColObj");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string DatovaSchrankaStav {
            get {
                return this.DatovaSchrankaStavField;
            }
            set {
                if ((object.ReferenceEquals(this.DatovaSchrankaStavField, value) != true)) {
                    this.DatovaSchrankaStavField = value;
                    this.RaisePropertyChanged("DatovaSchrankaStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<System.DateTime> DatumAktualizace {
            get {
                return this.DatumAktualizaceField;
            }
            set {
                if ((this.DatumAktualizaceField.Equals(value) != true)) {
                    this.DatumAktualizaceField = value;
                    this.RaisePropertyChanged("DatumAktualizace");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<System.DateTime> DatumOvereni {
            get {
                return this.DatumOvereniField;
            }
            set {
                if ((this.DatumOvereniField.Equals(value) != true)) {
                    this.DatumOvereniField = value;
                    this.RaisePropertyChanged("DatumOvereni");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int Ico {
            get {
                return this.IcoField;
            }
            set {
                if ((this.IcoField.Equals(value) != true)) {
                    this.IcoField = value;
                    this.RaisePropertyChanged("Ico");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string IcoStav {
            get {
                return this.IcoStavField;
            }
            set {
                if ((object.ReferenceEquals(this.IcoStavField, value) != true)) {
                    this.IcoStavField = value;
                    this.RaisePropertyChanged("IcoStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Syvafen.Browser.KzrService.RosNetOsobaAgendy[] OsobaAgendyColObj {
            get {
                return this.OsobaAgendyColObjField;
            }
            set {
                if ((object.ReferenceEquals(this.OsobaAgendyColObjField, value) != true)) {
                    this.OsobaAgendyColObjField = value;
                    this.RaisePropertyChanged("OsobaAgendyColObj");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Syvafen.Browser.KzrService.RosNetPodnikatel PodnikatelObj {
            get {
                return this.PodnikatelObjField;
            }
            set {
                if ((object.ReferenceEquals(this.PodnikatelObjField, value) != true)) {
                    this.PodnikatelObjField = value;
                    this.RaisePropertyChanged("PodnikatelObj");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PodnikatelStav {
            get {
                return this.PodnikatelStavField;
            }
            set {
                if ((object.ReferenceEquals(this.PodnikatelStavField, value) != true)) {
                    this.PodnikatelStavField = value;
                    this.RaisePropertyChanged("PodnikatelStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<int> PravniFormaKod {
            get {
                return this.PravniFormaKodField;
            }
            set {
                if ((this.PravniFormaKodField.Equals(value) != true)) {
                    this.PravniFormaKodField = value;
                    this.RaisePropertyChanged("PravniFormaKod");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PravniFormaStav {
            get {
                return this.PravniFormaStavField;
            }
            set {
                if ((object.ReferenceEquals(this.PravniFormaStavField, value) != true)) {
                    this.PravniFormaStavField = value;
                    this.RaisePropertyChanged("PravniFormaStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<int> PravniStavKod {
            get {
                return this.PravniStavKodField;
            }
            set {
                if ((this.PravniStavKodField.Equals(value) != true)) {
                    this.PravniStavKodField = value;
                    this.RaisePropertyChanged("PravniStavKod");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PravniStavStav {
            get {
                return this.PravniStavStavField;
            }
            set {
                if ((object.ReferenceEquals(this.PravniStavStavField, value) != true)) {
                    this.PravniStavStavField = value;
                    this.RaisePropertyChanged("PravniStavStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Syvafen.Browser.KzrService.RosNetProvozovna[] ProvozovnaColObj {
            get {
                return this.ProvozovnaColObjField;
            }
            set {
                if ((object.ReferenceEquals(this.ProvozovnaColObjField, value) != true)) {
                    this.ProvozovnaColObjField = value;
                    this.RaisePropertyChanged("ProvozovnaColObj");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ProvozovnyStav {
            get {
                return this.ProvozovnyStavField;
            }
            set {
                if ((object.ReferenceEquals(this.ProvozovnyStavField, value) != true)) {
                    this.ProvozovnyStavField = value;
                    this.RaisePropertyChanged("ProvozovnyStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Syvafen.Browser.KzrService.Status Status {
            get {
                return this.StatusField;
            }
            set {
                if ((object.ReferenceEquals(this.StatusField, value) != true)) {
                    this.StatusField = value;
                    this.RaisePropertyChanged("Status");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Syvafen.Browser.KzrService.RosNetStatutarniOrgan[] StatutarniOrganColObj {
            get {
                return this.StatutarniOrganColObjField;
            }
            set {
                if ((object.ReferenceEquals(this.StatutarniOrganColObjField, value) != true)) {
                    this.StatutarniOrganColObjField = value;
                    this.RaisePropertyChanged("StatutarniOrganColObj");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string StatutarniOrganyStav {
            get {
                return this.StatutarniOrganyStavField;
            }
            set {
                if ((object.ReferenceEquals(this.StatutarniOrganyStavField, value) != true)) {
                    this.StatutarniOrganyStavField = value;
                    this.RaisePropertyChanged("StatutarniOrganyStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public int TypOsoby {
            get {
                return this.TypOsobyField;
            }
            set {
                if ((this.TypOsobyField.Equals(value) != true)) {
                    this.TypOsobyField = value;
                    this.RaisePropertyChanged("TypOsoby");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string TypOsobyStav {
            get {
                return this.TypOsobyStavField;
            }
            set {
                if ((object.ReferenceEquals(this.TypOsobyStavField, value) != true)) {
                    this.TypOsobyStavField = value;
                    this.RaisePropertyChanged("TypOsobyStav");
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.Serialization.DataContractAttribute(Name="RosNetPodnikatel", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    public class RosNetPodnikatel : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.KzrService.RuianNetAdresa AdresaObjField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string AdresaTextField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<System.Guid> JmenoAifoField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string JmenoTextField;
        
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
        public Syvafen.Browser.KzrService.RuianNetAdresa AdresaObj {
            get {
                return this.AdresaObjField;
            }
            set {
                if ((object.ReferenceEquals(this.AdresaObjField, value) != true)) {
                    this.AdresaObjField = value;
                    this.RaisePropertyChanged("AdresaObj");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AdresaText {
            get {
                return this.AdresaTextField;
            }
            set {
                if ((object.ReferenceEquals(this.AdresaTextField, value) != true)) {
                    this.AdresaTextField = value;
                    this.RaisePropertyChanged("AdresaText");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<System.Guid> JmenoAifo {
            get {
                return this.JmenoAifoField;
            }
            set {
                if ((this.JmenoAifoField.Equals(value) != true)) {
                    this.JmenoAifoField = value;
                    this.RaisePropertyChanged("JmenoAifo");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string JmenoText {
            get {
                return this.JmenoTextField;
            }
            set {
                if ((object.ReferenceEquals(this.JmenoTextField, value) != true)) {
                    this.JmenoTextField = value;
                    this.RaisePropertyChanged("JmenoText");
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.Serialization.DataContractAttribute(Name="RosNetDatovaSchranka", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    public class RosNetDatovaSchranka : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string IddsField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string TypNazevDsField;
        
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
        public string Idds {
            get {
                return this.IddsField;
            }
            set {
                if ((object.ReferenceEquals(this.IddsField, value) != true)) {
                    this.IddsField = value;
                    this.RaisePropertyChanged("Idds");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string TypNazevDs {
            get {
                return this.TypNazevDsField;
            }
            set {
                if ((object.ReferenceEquals(this.TypNazevDsField, value) != true)) {
                    this.TypNazevDsField = value;
                    this.RaisePropertyChanged("TypNazevDs");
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.Serialization.DataContractAttribute(Name="RosNetOsobaAgendy", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    public class RosNetOsobaAgendy : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.KzrService.RuianNetAdresa AdresaSidlaObjField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string AdresaSidlaStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string AdresaSidlaTextField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<System.DateTime> DatumVznikuOpravneniField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DatumVznikuOpravneniStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<System.DateTime> DatumZanikuOpravneniField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DatumZanikuOpravneniStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ObchodniNazevField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ObchodniNazevStavField;
        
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
        public Syvafen.Browser.KzrService.RuianNetAdresa AdresaSidlaObj {
            get {
                return this.AdresaSidlaObjField;
            }
            set {
                if ((object.ReferenceEquals(this.AdresaSidlaObjField, value) != true)) {
                    this.AdresaSidlaObjField = value;
                    this.RaisePropertyChanged("AdresaSidlaObj");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AdresaSidlaStav {
            get {
                return this.AdresaSidlaStavField;
            }
            set {
                if ((object.ReferenceEquals(this.AdresaSidlaStavField, value) != true)) {
                    this.AdresaSidlaStavField = value;
                    this.RaisePropertyChanged("AdresaSidlaStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AdresaSidlaText {
            get {
                return this.AdresaSidlaTextField;
            }
            set {
                if ((object.ReferenceEquals(this.AdresaSidlaTextField, value) != true)) {
                    this.AdresaSidlaTextField = value;
                    this.RaisePropertyChanged("AdresaSidlaText");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<System.DateTime> DatumVznikuOpravneni {
            get {
                return this.DatumVznikuOpravneniField;
            }
            set {
                if ((this.DatumVznikuOpravneniField.Equals(value) != true)) {
                    this.DatumVznikuOpravneniField = value;
                    this.RaisePropertyChanged("DatumVznikuOpravneni");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string DatumVznikuOpravneniStav {
            get {
                return this.DatumVznikuOpravneniStavField;
            }
            set {
                if ((object.ReferenceEquals(this.DatumVznikuOpravneniStavField, value) != true)) {
                    this.DatumVznikuOpravneniStavField = value;
                    this.RaisePropertyChanged("DatumVznikuOpravneniStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<System.DateTime> DatumZanikuOpravneni {
            get {
                return this.DatumZanikuOpravneniField;
            }
            set {
                if ((this.DatumZanikuOpravneniField.Equals(value) != true)) {
                    this.DatumZanikuOpravneniField = value;
                    this.RaisePropertyChanged("DatumZanikuOpravneni");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string DatumZanikuOpravneniStav {
            get {
                return this.DatumZanikuOpravneniStavField;
            }
            set {
                if ((object.ReferenceEquals(this.DatumZanikuOpravneniStavField, value) != true)) {
                    this.DatumZanikuOpravneniStavField = value;
                    this.RaisePropertyChanged("DatumZanikuOpravneniStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ObchodniNazev {
            get {
                return this.ObchodniNazevField;
            }
            set {
                if ((object.ReferenceEquals(this.ObchodniNazevField, value) != true)) {
                    this.ObchodniNazevField = value;
                    this.RaisePropertyChanged("ObchodniNazev");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ObchodniNazevStav {
            get {
                return this.ObchodniNazevStavField;
            }
            set {
                if ((object.ReferenceEquals(this.ObchodniNazevStavField, value) != true)) {
                    this.ObchodniNazevStavField = value;
                    this.RaisePropertyChanged("ObchodniNazevStav");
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.Serialization.DataContractAttribute(Name="RosNetProvozovna", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    public class RosNetProvozovna : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.KzrService.RuianNetAdresa AdresaObjField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string AdresaTextField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<System.DateTime> DatumUkonceniCinnostiField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<System.DateTime> DatumZahajeniCinnostiField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<decimal> IcpField;
        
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
        public Syvafen.Browser.KzrService.RuianNetAdresa AdresaObj {
            get {
                return this.AdresaObjField;
            }
            set {
                if ((object.ReferenceEquals(this.AdresaObjField, value) != true)) {
                    this.AdresaObjField = value;
                    this.RaisePropertyChanged("AdresaObj");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AdresaText {
            get {
                return this.AdresaTextField;
            }
            set {
                if ((object.ReferenceEquals(this.AdresaTextField, value) != true)) {
                    this.AdresaTextField = value;
                    this.RaisePropertyChanged("AdresaText");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<System.DateTime> DatumUkonceniCinnosti {
            get {
                return this.DatumUkonceniCinnostiField;
            }
            set {
                if ((this.DatumUkonceniCinnostiField.Equals(value) != true)) {
                    this.DatumUkonceniCinnostiField = value;
                    this.RaisePropertyChanged("DatumUkonceniCinnosti");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<System.DateTime> DatumZahajeniCinnosti {
            get {
                return this.DatumZahajeniCinnostiField;
            }
            set {
                if ((this.DatumZahajeniCinnostiField.Equals(value) != true)) {
                    this.DatumZahajeniCinnostiField = value;
                    this.RaisePropertyChanged("DatumZahajeniCinnosti");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<decimal> Icp {
            get {
                return this.IcpField;
            }
            set {
                if ((this.IcpField.Equals(value) != true)) {
                    this.IcpField = value;
                    this.RaisePropertyChanged("Icp");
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.Serialization.DataContractAttribute(Name="RosNetStatutarniOrgan", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    public class RosNetStatutarniOrgan : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Syvafen.Browser.KzrService.RuianNetAdresa AdresaObjField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string AdresaTextField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string NazevTextField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<System.Guid> StatutarniOrganAifoField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<int> StatutarniOrganIcoField;
        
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
        public Syvafen.Browser.KzrService.RuianNetAdresa AdresaObj {
            get {
                return this.AdresaObjField;
            }
            set {
                if ((object.ReferenceEquals(this.AdresaObjField, value) != true)) {
                    this.AdresaObjField = value;
                    this.RaisePropertyChanged("AdresaObj");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AdresaText {
            get {
                return this.AdresaTextField;
            }
            set {
                if ((object.ReferenceEquals(this.AdresaTextField, value) != true)) {
                    this.AdresaTextField = value;
                    this.RaisePropertyChanged("AdresaText");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string NazevText {
            get {
                return this.NazevTextField;
            }
            set {
                if ((object.ReferenceEquals(this.NazevTextField, value) != true)) {
                    this.NazevTextField = value;
                    this.RaisePropertyChanged("NazevText");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<System.Guid> StatutarniOrganAifo {
            get {
                return this.StatutarniOrganAifoField;
            }
            set {
                if ((this.StatutarniOrganAifoField.Equals(value) != true)) {
                    this.StatutarniOrganAifoField = value;
                    this.RaisePropertyChanged("StatutarniOrganAifo");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<int> StatutarniOrganIco {
            get {
                return this.StatutarniOrganIcoField;
            }
            set {
                if ((this.StatutarniOrganIcoField.Equals(value) != true)) {
                    this.StatutarniOrganIcoField = value;
                    this.RaisePropertyChanged("StatutarniOrganIco");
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
