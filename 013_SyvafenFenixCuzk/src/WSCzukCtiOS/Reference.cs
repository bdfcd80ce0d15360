namespace Syvafen.Fenix.Cuzk.WSCzukCtiOS {
    using System.Xml.Serialization;

    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ctios/types/v2.8")]
    public partial class CtiOsResponseType : object, System.ComponentModel.INotifyPropertyChanged {
        
        private ZpravaServeruType[] vysledekField;
        
        private OSType[] osListField;
        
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
        
        [System.Xml.Serialization.XmlArrayAttribute(Order=1)]
        [System.Xml.Serialization.XmlArrayItemAttribute("os", IsNullable=false)]
        public OSType[] osList {
            get {
                return this.osListField;
            }
            set {
                this.osListField = value;
                this.RaisePropertyChanged("osList");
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0")]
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ctios/types/v2.8")]
    public partial class OSDetailType : object, System.ComponentModel.INotifyPropertyChanged {
        
        private StavDatOSType stavDatField;
        
        private System.DateTime datumVznikuField;
        
        private System.DateTime datumZanikuField;
        
        private bool datumZanikuFieldSpecified;
        
        private uint priznakKontextField;
        
        private string rizeniIdVznikuField;
        
        private string rizeniIdZanikuField;
        
        private string partnerBsm1Field;
        
        private string partnerBsm2Field;
        
        private string idZdrojField;
        
        private TypVlastnikaType opsubTypeField;
        
        private string charOsTypeField;
        
        private string icoField;
        
        private string doplnekIcoField;
        
        private string nazevField;
        
        private string nazevUField;
        
        private string rodneCisloField;
        
        private string titulPredJmenemField;
        
        private string jmenoField;
        
        private string jmenoUField;
        
        private string prijmeniField;
        
        private string prijmeniUField;
        
        private string titulZaJmenemField;
        
        private string cisloDomovniField;
        
        private string cisloOrientacniField;
        
        private string nazevUliceField;
        
        private string castObceField;
        
        private string obecField;
        
        private string okresField;
        
        private string statField;
        
        private string pscField;
        
        private string mestskaCastField;
        
        private CpCeType cpCeField;
        
        private bool cpCeFieldSpecified;
        
        private System.DateTime datumVzniku2Field;
        
        private bool datumVzniku2FieldSpecified;
        
        private string rizeniIdVzniku2Field;
        
        private string kodAdresnihoMistaField;
        
        private string idNadrizenePravnickeOsobyField;
        
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public StavDatOSType stavDat {
            get {
                return this.stavDatField;
            }
            set {
                this.stavDatField = value;
                this.RaisePropertyChanged("stavDat");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public System.DateTime datumVzniku {
            get {
                return this.datumVznikuField;
            }
            set {
                this.datumVznikuField = value;
                this.RaisePropertyChanged("datumVzniku");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=2)]
        public System.DateTime datumZaniku {
            get {
                return this.datumZanikuField;
            }
            set {
                this.datumZanikuField = value;
                this.RaisePropertyChanged("datumZaniku");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool datumZanikuSpecified {
            get {
                return this.datumZanikuFieldSpecified;
            }
            set {
                this.datumZanikuFieldSpecified = value;
                this.RaisePropertyChanged("datumZanikuSpecified");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=3)]
        public uint priznakKontext {
            get {
                return this.priznakKontextField;
            }
            set {
                this.priznakKontextField = value;
                this.RaisePropertyChanged("priznakKontext");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger", Order=4)]
        public string rizeniIdVzniku {
            get {
                return this.rizeniIdVznikuField;
            }
            set {
                this.rizeniIdVznikuField = value;
                this.RaisePropertyChanged("rizeniIdVzniku");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger", Order=5)]
        public string rizeniIdZaniku {
            get {
                return this.rizeniIdZanikuField;
            }
            set {
                this.rizeniIdZanikuField = value;
                this.RaisePropertyChanged("rizeniIdZaniku");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger", Order=6)]
        public string partnerBsm1 {
            get {
                return this.partnerBsm1Field;
            }
            set {
                this.partnerBsm1Field = value;
                this.RaisePropertyChanged("partnerBsm1");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger", Order=7)]
        public string partnerBsm2 {
            get {
                return this.partnerBsm2Field;
            }
            set {
                this.partnerBsm2Field = value;
                this.RaisePropertyChanged("partnerBsm2");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger", Order=8)]
        public string idZdroj {
            get {
                return this.idZdrojField;
            }
            set {
                this.idZdrojField = value;
                this.RaisePropertyChanged("idZdroj");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=9)]
        public TypVlastnikaType opsubType {
            get {
                return this.opsubTypeField;
            }
            set {
                this.opsubTypeField = value;
                this.RaisePropertyChanged("opsubType");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger", Order=10)]
        public string charOsType {
            get {
                return this.charOsTypeField;
            }
            set {
                this.charOsTypeField = value;
                this.RaisePropertyChanged("charOsType");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger", Order=11)]
        public string ico {
            get {
                return this.icoField;
            }
            set {
                this.icoField = value;
                this.RaisePropertyChanged("ico");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger", Order=12)]
        public string doplnekIco {
            get {
                return this.doplnekIcoField;
            }
            set {
                this.doplnekIcoField = value;
                this.RaisePropertyChanged("doplnekIco");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=13)]
        public string nazev {
            get {
                return this.nazevField;
            }
            set {
                this.nazevField = value;
                this.RaisePropertyChanged("nazev");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=14)]
        public string nazevU {
            get {
                return this.nazevUField;
            }
            set {
                this.nazevUField = value;
                this.RaisePropertyChanged("nazevU");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=15)]
        public string rodneCislo {
            get {
                return this.rodneCisloField;
            }
            set {
                this.rodneCisloField = value;
                this.RaisePropertyChanged("rodneCislo");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=16)]
        public string titulPredJmenem {
            get {
                return this.titulPredJmenemField;
            }
            set {
                this.titulPredJmenemField = value;
                this.RaisePropertyChanged("titulPredJmenem");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=17)]
        public string jmeno {
            get {
                return this.jmenoField;
            }
            set {
                this.jmenoField = value;
                this.RaisePropertyChanged("jmeno");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=18)]
        public string jmenoU {
            get {
                return this.jmenoUField;
            }
            set {
                this.jmenoUField = value;
                this.RaisePropertyChanged("jmenoU");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=19)]
        public string prijmeni {
            get {
                return this.prijmeniField;
            }
            set {
                this.prijmeniField = value;
                this.RaisePropertyChanged("prijmeni");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=20)]
        public string prijmeniU {
            get {
                return this.prijmeniUField;
            }
            set {
                this.prijmeniUField = value;
                this.RaisePropertyChanged("prijmeniU");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=21)]
        public string titulZaJmenem {
            get {
                return this.titulZaJmenemField;
            }
            set {
                this.titulZaJmenemField = value;
                this.RaisePropertyChanged("titulZaJmenem");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger", Order=22)]
        public string cisloDomovni {
            get {
                return this.cisloDomovniField;
            }
            set {
                this.cisloDomovniField = value;
                this.RaisePropertyChanged("cisloDomovni");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=23)]
        public string cisloOrientacni {
            get {
                return this.cisloOrientacniField;
            }
            set {
                this.cisloOrientacniField = value;
                this.RaisePropertyChanged("cisloOrientacni");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=24)]
        public string nazevUlice {
            get {
                return this.nazevUliceField;
            }
            set {
                this.nazevUliceField = value;
                this.RaisePropertyChanged("nazevUlice");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=25)]
        public string castObce {
            get {
                return this.castObceField;
            }
            set {
                this.castObceField = value;
                this.RaisePropertyChanged("castObce");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=26)]
        public string obec {
            get {
                return this.obecField;
            }
            set {
                this.obecField = value;
                this.RaisePropertyChanged("obec");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=27)]
        public string okres {
            get {
                return this.okresField;
            }
            set {
                this.okresField = value;
                this.RaisePropertyChanged("okres");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=28)]
        public string stat {
            get {
                return this.statField;
            }
            set {
                this.statField = value;
                this.RaisePropertyChanged("stat");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="nonNegativeInteger", Order=29)]
        public string psc {
            get {
                return this.pscField;
            }
            set {
                this.pscField = value;
                this.RaisePropertyChanged("psc");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=30)]
        public string mestskaCast {
            get {
                return this.mestskaCastField;
            }
            set {
                this.mestskaCastField = value;
                this.RaisePropertyChanged("mestskaCast");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=31)]
        public CpCeType cpCe {
            get {
                return this.cpCeField;
            }
            set {
                this.cpCeField = value;
                this.RaisePropertyChanged("cpCe");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool cpCeSpecified {
            get {
                return this.cpCeFieldSpecified;
            }
            set {
                this.cpCeFieldSpecified = value;
                this.RaisePropertyChanged("cpCeSpecified");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Order=32)]
        public System.DateTime datumVzniku2 {
            get {
                return this.datumVzniku2Field;
            }
            set {
                this.datumVzniku2Field = value;
                this.RaisePropertyChanged("datumVzniku2");
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool datumVzniku2Specified {
            get {
                return this.datumVzniku2FieldSpecified;
            }
            set {
                this.datumVzniku2FieldSpecified = value;
                this.RaisePropertyChanged("datumVzniku2Specified");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger", Order=33)]
        public string rizeniIdVzniku2 {
            get {
                return this.rizeniIdVzniku2Field;
            }
            set {
                this.rizeniIdVzniku2Field = value;
                this.RaisePropertyChanged("rizeniIdVzniku2");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger", Order=34)]
        public string kodAdresnihoMista {
            get {
                return this.kodAdresnihoMistaField;
            }
            set {
                this.kodAdresnihoMistaField = value;
                this.RaisePropertyChanged("kodAdresnihoMista");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="positiveInteger", Order=35)]
        public string idNadrizenePravnickeOsoby {
            get {
                return this.idNadrizenePravnickeOsobyField;
            }
            set {
                this.idNadrizenePravnickeOsobyField = value;
                this.RaisePropertyChanged("idNadrizenePravnickeOsoby");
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
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ctios/types/v2.8")]
    public partial class OSType : object, System.ComponentModel.INotifyPropertyChanged {
        
        private string pOSIdentField;
        
        private object[] itemsField;
        
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public string pOSIdent {
            get {
                return this.pOSIdentField;
            }
            set {
                this.pOSIdentField = value;
                this.RaisePropertyChanged("pOSIdent");
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("chybaPOSIdent", typeof(ChybaPOSIdentType), Order=1)]
        [System.Xml.Serialization.XmlElementAttribute("osDetail", typeof(OSDetailType), Order=1)]
        [System.Xml.Serialization.XmlElementAttribute("osId", typeof(string), DataType="positiveInteger", Order=1)]
        public object[] Items {
            get {
                return this.itemsField;
            }
            set {
                this.itemsField = value;
                this.RaisePropertyChanged("Items");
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

    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class ctiosRequest {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="CtiOsRequest", Namespace="http://katastr.cuzk.cz/ctios/types/v2.8", Order=0)]
        [System.Xml.Serialization.XmlArrayItemAttribute("pOSIdent", IsNullable=false)]
        public string[] CtiOsRequest1;
        
        public ctiosRequest() {
        }
        
        public ctiosRequest(string[] CtiOsRequest1) {
            this.CtiOsRequest1 = CtiOsRequest1;
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class ctiosResponse {
        
        [System.ServiceModel.MessageBodyMemberAttribute(Name="CtiOsResponse", Namespace="http://katastr.cuzk.cz/ctios/types/v2.8", Order=0)]
        public CtiOsResponseType CtiOsResponse1;
        
        public ctiosResponse() {
        }
        
        public ctiosResponse(CtiOsResponseType CtiOsResponse1) {
            this.CtiOsResponse1 = CtiOsResponse1;
        }
    }
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public partial class ctiosClient : System.ServiceModel.ClientBase<Syvafen.Fenix.Cuzk.WSCzukCtiOS.ctios>, Syvafen.Fenix.Cuzk.WSCzukCtiOS.ctios {
        
        public ctiosClient() {
        }
        
        public ctiosClient(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public ctiosClient(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public ctiosClient(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public ctiosClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCtiOS.ctiosResponse ctios(Syvafen.Fenix.Cuzk.WSCzukCtiOS.ctiosRequest request) {
            return base.Channel.ctios(request);
        }
    }
}
