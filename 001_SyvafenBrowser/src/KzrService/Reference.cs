namespace Syvafen.Browser.KzrService {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.Runtime.Serialization.DataContractAttribute(Name="RobNetOsoba", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    public class RobNetOsoba : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Guid AifoField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string AifoStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private RobNetCertifikat[] CertifikatColObjField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string CertifikatyStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<System.DateTime> DatumAktualizaceField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<System.DateTime> DatumOvereniField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<System.DateTime> DatumZmenyTrvalyPobytField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private RobNetDoklad[] DokladColObjField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DokladyCislaStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DorucovaciAdresaDodavaciSchrankaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private RuianNetAdresa DorucovaciAdresaObjField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DorucovaciAdresaPostovniPrihradkaField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DorucovaciAdresaStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DorucovaciAdresaTextField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string EmailField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string EmailStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string IddsField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string IddsStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private bool JeAdresaUraduField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string JmenoField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string JmenoStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.DateTime NarozeniDatumField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string NarozeniDatumStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string NarozeniMistoTextField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string NarozeniMistoTextStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string NarozeniOkresTextField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string NarozeniStatTextField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string OmezeniSvepravnostiField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string OmezeniSvepravnostiStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PohlaviField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PohlaviStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PrijmeniField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PrijmeniStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string RodinnyStavPartnerstviField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string RodinnyStavPartnerstviStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string RodnePrijmeniField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string RodnePrijmeniStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string StatniObcanstviField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string StatniObcanstviStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Status StatusField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string TelefonField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string TelefonStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private RuianNetAdresa TrvalyPobytObjField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string TrvalyPobytStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string TypNazevDsField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<System.DateTime> UmrtiDatumField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<System.DateTime> UmrtiDatumPmRozhodnutiField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string UmrtiDatumPmRozhodnutiStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string UmrtiDatumStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string UmrtiMistoTextField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string UmrtiMistoTextStavField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string UmrtiOkresTextField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string UmrtiStatTextField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<int> ZpusobilostField;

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
        public System.Guid Aifo {
            get {
                return this.AifoField;
            }
            set {
                if ((this.AifoField.Equals(value) != true)) {
                    this.AifoField = value;
                    this.RaisePropertyChanged("Aifo");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AifoStav {
            get {
                return this.AifoStavField;
            }
            set {
                if ((object.ReferenceEquals(this.AifoStavField, value) != true)) {
                    this.AifoStavField = value;
                    this.RaisePropertyChanged("AifoStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public RobNetCertifikat[] CertifikatColObj {
            get {
                return this.CertifikatColObjField;
            }
            set {
                if ((object.ReferenceEquals(this.CertifikatColObjField, value) != true)) {
                    this.CertifikatColObjField = value;
                    this.RaisePropertyChanged("CertifikatColObj");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string CertifikatyStav {
            get {
                return this.CertifikatyStavField;
            }
            set {
                if ((object.ReferenceEquals(this.CertifikatyStavField, value) != true)) {
                    this.CertifikatyStavField = value;
                    this.RaisePropertyChanged("CertifikatyStav");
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
        public System.Nullable<System.DateTime> DatumZmenyTrvalyPobyt {
            get {
                return this.DatumZmenyTrvalyPobytField;
            }
            set {
                if ((this.DatumZmenyTrvalyPobytField.Equals(value) != true)) {
                    this.DatumZmenyTrvalyPobytField = value;
                    this.RaisePropertyChanged("DatumZmenyTrvalyPobyt");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public RobNetDoklad[] DokladColObj {
            get {
                return this.DokladColObjField;
            }
            set {
                if ((object.ReferenceEquals(this.DokladColObjField, value) != true)) {
                    this.DokladColObjField = value;
                    this.RaisePropertyChanged("DokladColObj");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string DokladyCislaStav {
            get {
                return this.DokladyCislaStavField;
            }
            set {
                if ((object.ReferenceEquals(this.DokladyCislaStavField, value) != true)) {
                    this.DokladyCislaStavField = value;
                    this.RaisePropertyChanged("DokladyCislaStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string DorucovaciAdresaDodavaciSchranka {
            get {
                return this.DorucovaciAdresaDodavaciSchrankaField;
            }
            set {
                if ((object.ReferenceEquals(this.DorucovaciAdresaDodavaciSchrankaField, value) != true)) {
                    this.DorucovaciAdresaDodavaciSchrankaField = value;
                    this.RaisePropertyChanged("DorucovaciAdresaDodavaciSchranka");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public RuianNetAdresa DorucovaciAdresaObj {
            get {
                return this.DorucovaciAdresaObjField;
            }
            set {
                if ((object.ReferenceEquals(this.DorucovaciAdresaObjField, value) != true)) {
                    this.DorucovaciAdresaObjField = value;
                    this.RaisePropertyChanged("DorucovaciAdresaObj");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string DorucovaciAdresaPostovniPrihradka {
            get {
                return this.DorucovaciAdresaPostovniPrihradkaField;
            }
            set {
                if ((object.ReferenceEquals(this.DorucovaciAdresaPostovniPrihradkaField, value) != true)) {
                    this.DorucovaciAdresaPostovniPrihradkaField = value;
                    this.RaisePropertyChanged("DorucovaciAdresaPostovniPrihradka");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string DorucovaciAdresaStav {
            get {
                return this.DorucovaciAdresaStavField;
            }
            set {
                if ((object.ReferenceEquals(this.DorucovaciAdresaStavField, value) != true)) {
                    this.DorucovaciAdresaStavField = value;
                    this.RaisePropertyChanged("DorucovaciAdresaStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string DorucovaciAdresaText {
            get {
                return this.DorucovaciAdresaTextField;
            }
            set {
                if ((object.ReferenceEquals(this.DorucovaciAdresaTextField, value) != true)) {
                    this.DorucovaciAdresaTextField = value;
                    this.RaisePropertyChanged("DorucovaciAdresaText");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Email {
            get {
                return this.EmailField;
            }
            set {
                if ((object.ReferenceEquals(this.EmailField, value) != true)) {
                    this.EmailField = value;
                    this.RaisePropertyChanged("Email");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string EmailStav {
            get {
                return this.EmailStavField;
            }
            set {
                if ((object.ReferenceEquals(this.EmailStavField, value) != true)) {
                    this.EmailStavField = value;
                    this.RaisePropertyChanged("EmailStav");
                }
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
        public string IddsStav {
            get {
                return this.IddsStavField;
            }
            set {
                if ((object.ReferenceEquals(this.IddsStavField, value) != true)) {
                    this.IddsStavField = value;
                    this.RaisePropertyChanged("IddsStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public bool JeAdresaUradu {
            get {
                return this.JeAdresaUraduField;
            }
            set {
                if ((this.JeAdresaUraduField.Equals(value) != true)) {
                    this.JeAdresaUraduField = value;
                    this.RaisePropertyChanged("JeAdresaUradu");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Jmeno {
            get {
                return this.JmenoField;
            }
            set {
                if ((object.ReferenceEquals(this.JmenoField, value) != true)) {
                    this.JmenoField = value;
                    this.RaisePropertyChanged("Jmeno");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string JmenoStav {
            get {
                return this.JmenoStavField;
            }
            set {
                if ((object.ReferenceEquals(this.JmenoStavField, value) != true)) {
                    this.JmenoStavField = value;
                    this.RaisePropertyChanged("JmenoStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime NarozeniDatum {
            get {
                return this.NarozeniDatumField;
            }
            set {
                if ((this.NarozeniDatumField.Equals(value) != true)) {
                    this.NarozeniDatumField = value;
                    this.RaisePropertyChanged("NarozeniDatum");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string NarozeniDatumStav {
            get {
                return this.NarozeniDatumStavField;
            }
            set {
                if ((object.ReferenceEquals(this.NarozeniDatumStavField, value) != true)) {
                    this.NarozeniDatumStavField = value;
                    this.RaisePropertyChanged("NarozeniDatumStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string NarozeniMistoText {
            get {
                return this.NarozeniMistoTextField;
            }
            set {
                if ((object.ReferenceEquals(this.NarozeniMistoTextField, value) != true)) {
                    this.NarozeniMistoTextField = value;
                    this.RaisePropertyChanged("NarozeniMistoText");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string NarozeniMistoTextStav {
            get {
                return this.NarozeniMistoTextStavField;
            }
            set {
                if ((object.ReferenceEquals(this.NarozeniMistoTextStavField, value) != true)) {
                    this.NarozeniMistoTextStavField = value;
                    this.RaisePropertyChanged("NarozeniMistoTextStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string NarozeniOkresText {
            get {
                return this.NarozeniOkresTextField;
            }
            set {
                if ((object.ReferenceEquals(this.NarozeniOkresTextField, value) != true)) {
                    this.NarozeniOkresTextField = value;
                    this.RaisePropertyChanged("NarozeniOkresText");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string NarozeniStatText {
            get {
                return this.NarozeniStatTextField;
            }
            set {
                if ((object.ReferenceEquals(this.NarozeniStatTextField, value) != true)) {
                    this.NarozeniStatTextField = value;
                    this.RaisePropertyChanged("NarozeniStatText");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string OmezeniSvepravnosti {
            get {
                return this.OmezeniSvepravnostiField;
            }
            set {
                if ((object.ReferenceEquals(this.OmezeniSvepravnostiField, value) != true)) {
                    this.OmezeniSvepravnostiField = value;
                    this.RaisePropertyChanged("OmezeniSvepravnosti");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string OmezeniSvepravnostiStav {
            get {
                return this.OmezeniSvepravnostiStavField;
            }
            set {
                if ((object.ReferenceEquals(this.OmezeniSvepravnostiStavField, value) != true)) {
                    this.OmezeniSvepravnostiStavField = value;
                    this.RaisePropertyChanged("OmezeniSvepravnostiStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Pohlavi {
            get {
                return this.PohlaviField;
            }
            set {
                if ((object.ReferenceEquals(this.PohlaviField, value) != true)) {
                    this.PohlaviField = value;
                    this.RaisePropertyChanged("Pohlavi");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PohlaviStav {
            get {
                return this.PohlaviStavField;
            }
            set {
                if ((object.ReferenceEquals(this.PohlaviStavField, value) != true)) {
                    this.PohlaviStavField = value;
                    this.RaisePropertyChanged("PohlaviStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Prijmeni {
            get {
                return this.PrijmeniField;
            }
            set {
                if ((object.ReferenceEquals(this.PrijmeniField, value) != true)) {
                    this.PrijmeniField = value;
                    this.RaisePropertyChanged("Prijmeni");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PrijmeniStav {
            get {
                return this.PrijmeniStavField;
            }
            set {
                if ((object.ReferenceEquals(this.PrijmeniStavField, value) != true)) {
                    this.PrijmeniStavField = value;
                    this.RaisePropertyChanged("PrijmeniStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string RodinnyStavPartnerstvi {
            get {
                return this.RodinnyStavPartnerstviField;
            }
            set {
                if ((object.ReferenceEquals(this.RodinnyStavPartnerstviField, value) != true)) {
                    this.RodinnyStavPartnerstviField = value;
                    this.RaisePropertyChanged("RodinnyStavPartnerstvi");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string RodinnyStavPartnerstviStav {
            get {
                return this.RodinnyStavPartnerstviStavField;
            }
            set {
                if ((object.ReferenceEquals(this.RodinnyStavPartnerstviStavField, value) != true)) {
                    this.RodinnyStavPartnerstviStavField = value;
                    this.RaisePropertyChanged("RodinnyStavPartnerstviStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string RodnePrijmeni {
            get {
                return this.RodnePrijmeniField;
            }
            set {
                if ((object.ReferenceEquals(this.RodnePrijmeniField, value) != true)) {
                    this.RodnePrijmeniField = value;
                    this.RaisePropertyChanged("RodnePrijmeni");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string RodnePrijmeniStav {
            get {
                return this.RodnePrijmeniStavField;
            }
            set {
                if ((object.ReferenceEquals(this.RodnePrijmeniStavField, value) != true)) {
                    this.RodnePrijmeniStavField = value;
                    this.RaisePropertyChanged("RodnePrijmeniStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string StatniObcanstvi {
            get {
                return this.StatniObcanstviField;
            }
            set {
                if ((object.ReferenceEquals(this.StatniObcanstviField, value) != true)) {
                    this.StatniObcanstviField = value;
                    this.RaisePropertyChanged("StatniObcanstvi");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string StatniObcanstviStav {
            get {
                return this.StatniObcanstviStavField;
            }
            set {
                if ((object.ReferenceEquals(this.StatniObcanstviStavField, value) != true)) {
                    this.StatniObcanstviStavField = value;
                    this.RaisePropertyChanged("StatniObcanstviStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public Status Status {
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
        public string Telefon {
            get {
                return this.TelefonField;
            }
            set {
                if ((object.ReferenceEquals(this.TelefonField, value) != true)) {
                    this.TelefonField = value;
                    this.RaisePropertyChanged("Telefon");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string TelefonStav {
            get {
                return this.TelefonStavField;
            }
            set {
                if ((object.ReferenceEquals(this.TelefonStavField, value) != true)) {
                    this.TelefonStavField = value;
                    this.RaisePropertyChanged("TelefonStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public RuianNetAdresa TrvalyPobytObj {
            get {
                return this.TrvalyPobytObjField;
            }
            set {
                if ((object.ReferenceEquals(this.TrvalyPobytObjField, value) != true)) {
                    this.TrvalyPobytObjField = value;
                    this.RaisePropertyChanged("TrvalyPobytObj");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string TrvalyPobytStav {
            get {
                return this.TrvalyPobytStavField;
            }
            set {
                if ((object.ReferenceEquals(this.TrvalyPobytStavField, value) != true)) {
                    this.TrvalyPobytStavField = value;
                    this.RaisePropertyChanged("TrvalyPobytStav");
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
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<System.DateTime> UmrtiDatum {
            get {
                return this.UmrtiDatumField;
            }
            set {
                if ((this.UmrtiDatumField.Equals(value) != true)) {
                    this.UmrtiDatumField = value;
                    this.RaisePropertyChanged("UmrtiDatum");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<System.DateTime> UmrtiDatumPmRozhodnuti {
            get {
                return this.UmrtiDatumPmRozhodnutiField;
            }
            set {
                if ((this.UmrtiDatumPmRozhodnutiField.Equals(value) != true)) {
                    this.UmrtiDatumPmRozhodnutiField = value;
                    this.RaisePropertyChanged("UmrtiDatumPmRozhodnuti");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string UmrtiDatumPmRozhodnutiStav {
            get {
                return this.UmrtiDatumPmRozhodnutiStavField;
            }
            set {
                if ((object.ReferenceEquals(this.UmrtiDatumPmRozhodnutiStavField, value) != true)) {
                    this.UmrtiDatumPmRozhodnutiStavField = value;
                    this.RaisePropertyChanged("UmrtiDatumPmRozhodnutiStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string UmrtiDatumStav {
            get {
                return this.UmrtiDatumStavField;
            }
            set {
                if ((object.ReferenceEquals(this.UmrtiDatumStavField, value) != true)) {
                    this.UmrtiDatumStavField = value;
                    this.RaisePropertyChanged("UmrtiDatumStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string UmrtiMistoText {
            get {
                return this.UmrtiMistoTextField;
            }
            set {
                if ((object.ReferenceEquals(this.UmrtiMistoTextField, value) != true)) {
                    this.UmrtiMistoTextField = value;
                    this.RaisePropertyChanged("UmrtiMistoText");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string UmrtiMistoTextStav {
            get {
                return this.UmrtiMistoTextStavField;
            }
            set {
                if ((object.ReferenceEquals(this.UmrtiMistoTextStavField, value) != true)) {
                    this.UmrtiMistoTextStavField = value;
                    this.RaisePropertyChanged("UmrtiMistoTextStav");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string UmrtiOkresText {
            get {
                return this.UmrtiOkresTextField;
            }
            set {
                if ((object.ReferenceEquals(this.UmrtiOkresTextField, value) != true)) {
                    this.UmrtiOkresTextField = value;
                    this.RaisePropertyChanged("UmrtiOkresText");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string UmrtiStatText {
            get {
                return this.UmrtiStatTextField;
            }
            set {
                if ((object.ReferenceEquals(this.UmrtiStatTextField, value) != true)) {
                    this.UmrtiStatTextField = value;
                    this.RaisePropertyChanged("UmrtiStatText");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<int> Zpusobilost {
            get {
                return this.ZpusobilostField;
            }
            set {
                if ((this.ZpusobilostField.Equals(value) != true)) {
                    this.ZpusobilostField = value;
                    this.RaisePropertyChanged("Zpusobilost");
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
    [System.Runtime.Serialization.DataContractAttribute(Name="RobNetCertifikat", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    public class RobNetCertifikat : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<System.DateTime> OdvolanoOdField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.DateTime PlatnostDoField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private long SerioveCisloField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string VydavatelField;
        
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
        public System.Nullable<System.DateTime> OdvolanoOd {
            get {
                return this.OdvolanoOdField;
            }
            set {
                if ((this.OdvolanoOdField.Equals(value) != true)) {
                    this.OdvolanoOdField = value;
                    this.RaisePropertyChanged("OdvolanoOd");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime PlatnostDo {
            get {
                return this.PlatnostDoField;
            }
            set {
                if ((this.PlatnostDoField.Equals(value) != true)) {
                    this.PlatnostDoField = value;
                    this.RaisePropertyChanged("PlatnostDo");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public long SerioveCislo {
            get {
                return this.SerioveCisloField;
            }
            set {
                if ((this.SerioveCisloField.Equals(value) != true)) {
                    this.SerioveCisloField = value;
                    this.RaisePropertyChanged("SerioveCislo");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Vydavatel {
            get {
                return this.VydavatelField;
            }
            set {
                if ((object.ReferenceEquals(this.VydavatelField, value) != true)) {
                    this.VydavatelField = value;
                    this.RaisePropertyChanged("Vydavatel");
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
    [System.Runtime.Serialization.DataContractAttribute(Name="RobNetDoklad", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    public class RobNetDoklad : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string CisloDokladuField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string DruhDokladuField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<System.DateTime> PlatnostDoField;
        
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
        public string CisloDokladu {
            get {
                return this.CisloDokladuField;
            }
            set {
                if ((object.ReferenceEquals(this.CisloDokladuField, value) != true)) {
                    this.CisloDokladuField = value;
                    this.RaisePropertyChanged("CisloDokladu");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public string DruhDokladu {
            get {
                return this.DruhDokladuField;
            }
            set {
                if ((object.ReferenceEquals(this.DruhDokladuField, value) != true)) {
                    this.DruhDokladuField = value;
                    this.RaisePropertyChanged("DruhDokladu");
                }
            }
        }
        
        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Nullable<System.DateTime> PlatnostDo {
            get {
                return this.PlatnostDoField;
            }
            set {
                if ((this.PlatnostDoField.Equals(value) != true)) {
                    this.PlatnostDoField = value;
                    this.RaisePropertyChanged("PlatnostDo");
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
    [System.Runtime.Serialization.DataContractAttribute(Name="RosOsobaFiltr", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business")]
    [System.Runtime.Serialization.KnownTypeAttribute(typeof(RosNETOsobaFiltr))]
    public class RosOsobaFiltr : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged {
        
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Nullable<int> IcoField;
        
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ObchodniNazevField;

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
        public System.Nullable<int> Ico {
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
        
        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;
        
        protected void RaisePropertyChanged(string propertyName) {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null)) {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
}
