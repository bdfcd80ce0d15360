namespace Syvafen.Browser.KzrService
{
    using System.Runtime.Serialization;
    using System;

    /// <summary>
    /// Representation of person.
    /// </summary>
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name = "AiseoNetOsoba", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public class AiseoNetOsoba : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    {
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;

        /// <summary>
        /// Address of person's residence.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private AiseoNETAdresa AdresaPobytuField;

        /// <summary>
        /// Person identifier in AIFO system.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.Guid AifoField;

        /// <summary>
        /// Person's status in AIFO system.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string AifoStavField;

        /// <summary>
        /// Indicated date of birth.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.DateTime DatumNarozeniField;

        /// <summary>
        /// Date of death.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.DateTime DatumUmrtiField;

        /// <summary>
        /// Children of person.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private AiseoNETDite[] DetiField;

        /// <summary>
        /// Address for delivery.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private AiseoNETDorucovaciAdresa DorucovaciAdresaField;

        /// <summary>
        /// First name of person.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string JmenoField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private AiseoNETStrPuvodni[] JmenoPuvodniField;

        /// <summary>
        /// Person's mother.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private AiseoNETVazebniOsoba MatkaField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private AiseoNETMistoNarozeniUmrti MistoNarozeniField;

        /// <summary>
        /// Place of person's death.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private AiseoNETMistoNarozeniUmrti MistoUmrtiField;

        /// <summary>
        /// Person's guardian.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private AiseoNETOpatrovnik OpatrovnikField;

        /// <summary>
        /// Other dates linked with the person.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private AiseoNETOsobaDatumy OsobaDatumyField;

        /// <summary>
        /// Person's father.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private AiseoNETVazebniOsoba OtecField;

        /// <summary>
        /// Spouse (partner) of person.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private AiseoNETPartMan PartManField;

        /// <summary>
        /// Original data about previous/original spouses of person.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private AiseoNetPartManPuvodni[] PartManPuvodniField;

        /// <summary>
        /// Date of validity of information related to the residence.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.DateTime PobytDoField;

        /// <summary>
        /// Date of beginning of validity of information related to the residence.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.DateTime PobytOdField;

        /// <summary>
        /// Person's gender.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PohlaviField;

        /// <summary>
        /// Last name of person.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PrijmeniField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private AiseoNETStrPuvodni[] PrijmeniPuvodniField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ProhlUmrField;

        /// <summary>
        /// Code of marital status of person.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string RodStavKodField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string RodStavPlField;

        /// <summary>
        /// Text representation of marital status of person.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string RodStavTxtField;

        /// <summary>
        /// Birth identification number of person.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string RodneCisloField;

        /// <summary>
        /// Person's birth last name.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string RodnePrijmeniField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private AiseoNETStrPuvodni[] RodnePrijmeniPuvodniField;

        /// <summary>
        /// Code of person's citizenship.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string StObcanKodField;

        /// <summary>
        /// CSU code of person's citizenship.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string StObcanKodCSUField;

        /// <summary>
        /// Text representation of person's citizenship.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string StObcanTxtField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private Status StatusField;

        /// <summary>
        /// Validity date of the status of this person.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private System.DateTime StavOsobyDoField;

        /// <summary>
        /// Code of person's residence type.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string TypPobytuKodField;

        /// <summary>
        /// Type of person's residence.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string TypPobytuTxtField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string UmrCJField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string UmrDatNPMField;

        /// <summary>
        /// Indication of the fact that the person has died and it is not possible to determine the date of the death with certainty. It indicates a range of dates in which the person died.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string UmrIntervalField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string UmrPlatnostField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private AiseoNETZpusobilost ZpusobilostField;

        [System.ComponentModel.BrowsableAttribute(false)]
        public System.Runtime.Serialization.ExtensionDataObject ExtensionData
        {
            get
            {
                return this.extensionDataField;
            }
            set
            {
                this.extensionDataField = value;
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public AiseoNETAdresa AdresaPobytu
        {
            get
            {
                return this.AdresaPobytuField;
            }
            set
            {
                if ((object.ReferenceEquals(this.AdresaPobytuField, value) != true))
                {
                    this.AdresaPobytuField = value;
                    this.RaisePropertyChanged("AdresaPobytu");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.Guid Aifo
        {
            get
            {
                return this.AifoField;
            }
            set
            {
                if ((this.AifoField.Equals(value) != true))
                {
                    this.AifoField = value;
                    this.RaisePropertyChanged("Aifo");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AifoStav
        {
            get
            {
                return this.AifoStavField;
            }
            set
            {
                if ((object.ReferenceEquals(this.AifoStavField, value) != true))
                {
                    this.AifoStavField = value;
                    this.RaisePropertyChanged("AifoStav");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime DatumNarozeni
        {
            get
            {
                return this.DatumNarozeniField;
            }
            set
            {
                if ((this.DatumNarozeniField.Equals(value) != true))
                {
                    this.DatumNarozeniField = value;
                    this.RaisePropertyChanged("DatumNarozeni");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime DatumUmrti
        {
            get
            {
                return this.DatumUmrtiField;
            }
            set
            {
                if ((this.DatumUmrtiField.Equals(value) != true))
                {
                    this.DatumUmrtiField = value;
                    this.RaisePropertyChanged("DatumUmrti");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public AiseoNETDite[] Deti
        {
            get
            {
                return this.DetiField;
            }
            set
            {
                if ((object.ReferenceEquals(this.DetiField, value) != true))
                {
                    this.DetiField = value;
                    this.RaisePropertyChanged("Deti");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public AiseoNETDorucovaciAdresa DorucovaciAdresa
        {
            get
            {
                return this.DorucovaciAdresaField;
            }
            set
            {
                if ((object.ReferenceEquals(this.DorucovaciAdresaField, value) != true))
                {
                    this.DorucovaciAdresaField = value;
                    this.RaisePropertyChanged("DorucovaciAdresa");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Jmeno
        {
            get
            {
                return this.JmenoField;
            }
            set
            {
                if ((object.ReferenceEquals(this.JmenoField, value) != true))
                {
                    this.JmenoField = value;
                    this.RaisePropertyChanged("Jmeno");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public AiseoNETStrPuvodni[] JmenoPuvodni
        {
            get
            {
                return this.JmenoPuvodniField;
            }
            set
            {
                if ((object.ReferenceEquals(this.JmenoPuvodniField, value) != true))
                {
                    this.JmenoPuvodniField = value;
                    this.RaisePropertyChanged("JmenoPuvodni");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public AiseoNETVazebniOsoba Matka
        {
            get
            {
                return this.MatkaField;
            }
            set
            {
                if ((object.ReferenceEquals(this.MatkaField, value) != true))
                {
                    this.MatkaField = value;
                    this.RaisePropertyChanged("Matka");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public AiseoNETMistoNarozeniUmrti MistoNarozeni
        {
            get
            {
                return this.MistoNarozeniField;
            }
            set
            {
                if ((object.ReferenceEquals(this.MistoNarozeniField, value) != true))
                {
                    this.MistoNarozeniField = value;
                    this.RaisePropertyChanged("MistoNarozeni");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public AiseoNETMistoNarozeniUmrti MistoUmrti
        {
            get
            {
                return this.MistoUmrtiField;
            }
            set
            {
                if ((object.ReferenceEquals(this.MistoUmrtiField, value) != true))
                {
                    this.MistoUmrtiField = value;
                    this.RaisePropertyChanged("MistoUmrti");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public AiseoNETOpatrovnik Opatrovnik
        {
            get
            {
                return this.OpatrovnikField;
            }
            set
            {
                if ((object.ReferenceEquals(this.OpatrovnikField, value) != true))
                {
                    this.OpatrovnikField = value;
                    this.RaisePropertyChanged("Opatrovnik");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public AiseoNETOsobaDatumy OsobaDatumy
        {
            get
            {
                return this.OsobaDatumyField;
            }
            set
            {
                if ((object.ReferenceEquals(this.OsobaDatumyField, value) != true))
                {
                    this.OsobaDatumyField = value;
                    this.RaisePropertyChanged("OsobaDatumy");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public AiseoNETVazebniOsoba Otec
        {
            get
            {
                return this.OtecField;
            }
            set
            {
                if ((object.ReferenceEquals(this.OtecField, value) != true))
                {
                    this.OtecField = value;
                    this.RaisePropertyChanged("Otec");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public AiseoNETPartMan PartMan
        {
            get
            {
                return this.PartManField;
            }
            set
            {
                if ((object.ReferenceEquals(this.PartManField, value) != true))
                {
                    this.PartManField = value;
                    this.RaisePropertyChanged("PartMan");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public AiseoNetPartManPuvodni[] PartManPuvodni
        {
            get
            {
                return this.PartManPuvodniField;
            }
            set
            {
                if ((object.ReferenceEquals(this.PartManPuvodniField, value) != true))
                {
                    this.PartManPuvodniField = value;
                    this.RaisePropertyChanged("PartManPuvodni");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime PobytDo
        {
            get
            {
                return this.PobytDoField;
            }
            set
            {
                if ((this.PobytDoField.Equals(value) != true))
                {
                    this.PobytDoField = value;
                    this.RaisePropertyChanged("PobytDo");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime PobytOd
        {
            get
            {
                return this.PobytOdField;
            }
            set
            {
                if ((this.PobytOdField.Equals(value) != true))
                {
                    this.PobytOdField = value;
                    this.RaisePropertyChanged("PobytOd");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Pohlavi
        {
            get
            {
                return this.PohlaviField;
            }
            set
            {
                if ((object.ReferenceEquals(this.PohlaviField, value) != true))
                {
                    this.PohlaviField = value;
                    this.RaisePropertyChanged("Pohlavi");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string Prijmeni
        {
            get
            {
                return this.PrijmeniField;
            }
            set
            {
                if ((object.ReferenceEquals(this.PrijmeniField, value) != true))
                {
                    this.PrijmeniField = value;
                    this.RaisePropertyChanged("Prijmeni");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public AiseoNETStrPuvodni[] PrijmeniPuvodni
        {
            get
            {
                return this.PrijmeniPuvodniField;
            }
            set
            {
                if ((object.ReferenceEquals(this.PrijmeniPuvodniField, value) != true))
                {
                    this.PrijmeniPuvodniField = value;
                    this.RaisePropertyChanged("PrijmeniPuvodni");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ProhlUmr
        {
            get
            {
                return this.ProhlUmrField;
            }
            set
            {
                if ((object.ReferenceEquals(this.ProhlUmrField, value) != true))
                {
                    this.ProhlUmrField = value;
                    this.RaisePropertyChanged("ProhlUmr");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string RodStavKod
        {
            get
            {
                return this.RodStavKodField;
            }
            set
            {
                if ((object.ReferenceEquals(this.RodStavKodField, value) != true))
                {
                    this.RodStavKodField = value;
                    this.RaisePropertyChanged("RodStavKod");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string RodStavPl
        {
            get
            {
                return this.RodStavPlField;
            }
            set
            {
                if ((object.ReferenceEquals(this.RodStavPlField, value) != true))
                {
                    this.RodStavPlField = value;
                    this.RaisePropertyChanged("RodStavPl");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string RodStavTxt
        {
            get
            {
                return this.RodStavTxtField;
            }
            set
            {
                if ((object.ReferenceEquals(this.RodStavTxtField, value) != true))
                {
                    this.RodStavTxtField = value;
                    this.RaisePropertyChanged("RodStavTxt");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string RodneCislo
        {
            get
            {
                return this.RodneCisloField;
            }
            set
            {
                if ((object.ReferenceEquals(this.RodneCisloField, value) != true))
                {
                    this.RodneCisloField = value;
                    this.RaisePropertyChanged("RodneCislo");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string RodnePrijmeni
        {
            get
            {
                return this.RodnePrijmeniField;
            }
            set
            {
                if ((object.ReferenceEquals(this.RodnePrijmeniField, value) != true))
                {
                    this.RodnePrijmeniField = value;
                    this.RaisePropertyChanged("RodnePrijmeni");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public AiseoNETStrPuvodni[] RodnePrijmeniPuvodni
        {
            get
            {
                return this.RodnePrijmeniPuvodniField;
            }
            set
            {
                if ((object.ReferenceEquals(this.RodnePrijmeniPuvodniField, value) != true))
                {
                    this.RodnePrijmeniPuvodniField = value;
                    this.RaisePropertyChanged("RodnePrijmeniPuvodni");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string StObcanKod
        {
            get
            {
                return this.StObcanKodField;
            }
            set
            {
                if ((object.ReferenceEquals(this.StObcanKodField, value) != true))
                {
                    this.StObcanKodField = value;
                    this.RaisePropertyChanged("StObcanKod");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string StObcanKodCSU
        {
            get
            {
                return this.StObcanKodCSUField;
            }
            set
            {
                if ((object.ReferenceEquals(this.StObcanKodCSUField, value) != true))
                {
                    this.StObcanKodCSUField = value;
                    this.RaisePropertyChanged("StObcanKodCSU");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string StObcanTxt
        {
            get
            {
                return this.StObcanTxtField;
            }
            set
            {
                if ((object.ReferenceEquals(this.StObcanTxtField, value) != true))
                {
                    this.StObcanTxtField = value;
                    this.RaisePropertyChanged("StObcanTxt");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public Status Status
        {
            get
            {
                return this.StatusField;
            }
            set
            {
                if ((object.ReferenceEquals(this.StatusField, value) != true))
                {
                    this.StatusField = value;
                    this.RaisePropertyChanged("Status");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public System.DateTime StavOsobyDo
        {
            get
            {
                return this.StavOsobyDoField;
            }
            set
            {
                if ((this.StavOsobyDoField.Equals(value) != true))
                {
                    this.StavOsobyDoField = value;
                    this.RaisePropertyChanged("StavOsobyDo");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string TypPobytuKod
        {
            get
            {
                return this.TypPobytuKodField;
            }
            set
            {
                if ((object.ReferenceEquals(this.TypPobytuKodField, value) != true))
                {
                    this.TypPobytuKodField = value;
                    this.RaisePropertyChanged("TypPobytuKod");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string TypPobytuTxt
        {
            get
            {
                return this.TypPobytuTxtField;
            }
            set
            {
                if ((object.ReferenceEquals(this.TypPobytuTxtField, value) != true))
                {
                    this.TypPobytuTxtField = value;
                    this.RaisePropertyChanged("TypPobytuTxt");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string UmrCJ
        {
            get
            {
                return this.UmrCJField;
            }
            set
            {
                if ((object.ReferenceEquals(this.UmrCJField, value) != true))
                {
                    this.UmrCJField = value;
                    this.RaisePropertyChanged("UmrCJ");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string UmrDatNPM
        {
            get
            {
                return this.UmrDatNPMField;
            }
            set
            {
                if ((object.ReferenceEquals(this.UmrDatNPMField, value) != true))
                {
                    this.UmrDatNPMField = value;
                    this.RaisePropertyChanged("UmrDatNPM");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string UmrInterval
        {
            get
            {
                return this.UmrIntervalField;
            }
            set
            {
                if ((object.ReferenceEquals(this.UmrIntervalField, value) != true))
                {
                    this.UmrIntervalField = value;
                    this.RaisePropertyChanged("UmrInterval");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string UmrPlatnost
        {
            get
            {
                return this.UmrPlatnostField;
            }
            set
            {
                if ((object.ReferenceEquals(this.UmrPlatnostField, value) != true))
                {
                    this.UmrPlatnostField = value;
                    this.RaisePropertyChanged("UmrPlatnost");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public AiseoNETZpusobilost Zpusobilost
        {
            get
            {
                return this.ZpusobilostField;
            }
            set
            {
                if ((object.ReferenceEquals(this.ZpusobilostField, value) != true))
                {
                    this.ZpusobilostField = value;
                    this.RaisePropertyChanged("Zpusobilost");
                }
            }
        }

        public event System.ComponentModel.PropertyChangedEventHandler PropertyChanged;

        protected void RaisePropertyChanged(string propertyName)
        {
            System.ComponentModel.PropertyChangedEventHandler propertyChanged = this.PropertyChanged;
            if ((propertyChanged != null))
            {
                propertyChanged(this, new System.ComponentModel.PropertyChangedEventArgs(propertyName));
            }
        }
    }
}
