namespace Syvafen.Browser.KzrService
{
    using System.Runtime.Serialization;
    using System;

    /// <summary>
    /// Place in which the person resides.
    /// </summary>
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name = "AiseoNETAdresa", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector.Business")]
    [System.SerializableAttribute()]
    public class AiseoNETAdresa : object, System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    {
        [System.NonSerializedAttribute()]
        private System.Runtime.Serialization.ExtensionDataObject extensionDataField;

        /// <summary>
        /// Code of address status.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string AdrStatutKodField;

        /// <summary>
        /// Text representation of address status.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string AdrStatutTxtField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string CObecKodField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string CObecKodCSUField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string CObecTxtField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string CisDomuField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string CisDomuDruhField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string CisOField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string CisOZnakField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string MCObecKodField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string MCObecKodCSUField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string MCObecTxtField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ObecKodField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ObecKodCSUField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string ObecTxtField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string OkresKodField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string OkresKodCSUField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string OkresTxtField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string PSCField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string SpObecKodField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string SpObecKodCSUField;

        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string SpObecTxtField;

        /// <summary>
        /// Address type code.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string TypPobytuKodField;

        /// <summary>
        /// Date of address beginning of validity.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string TypPobytuOdField;

        /// <summary>
        /// Text representation of address type.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string TypPobytuTxtField;

        /// <summary>
        /// Street code.
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string UliceKodField;

        /// <summary>
        /// Text representation of the street
        /// </summary>
        [System.Runtime.Serialization.OptionalFieldAttribute()]
        private string UliceTxtField;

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
        public string AdrStatutKod
        {
            get
            {
                return this.AdrStatutKodField;
            }
            set
            {
                if ((object.ReferenceEquals(this.AdrStatutKodField, value) != true))
                {
                    this.AdrStatutKodField = value;
                    this.RaisePropertyChanged("AdrStatutKod");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string AdrStatutTxt
        {
            get
            {
                return this.AdrStatutTxtField;
            }
            set
            {
                if ((object.ReferenceEquals(this.AdrStatutTxtField, value) != true))
                {
                    this.AdrStatutTxtField = value;
                    this.RaisePropertyChanged("AdrStatutTxt");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string CObecKod
        {
            get
            {
                return this.CObecKodField;
            }
            set
            {
                if ((object.ReferenceEquals(this.CObecKodField, value) != true))
                {
                    this.CObecKodField = value;
                    this.RaisePropertyChanged("CObecKod");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string CObecKodCSU
        {
            get
            {
                return this.CObecKodCSUField;
            }
            set
            {
                if ((object.ReferenceEquals(this.CObecKodCSUField, value) != true))
                {
                    this.CObecKodCSUField = value;
                    this.RaisePropertyChanged("CObecKodCSU");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string CObecTxt
        {
            get
            {
                return this.CObecTxtField;
            }
            set
            {
                if ((object.ReferenceEquals(this.CObecTxtField, value) != true))
                {
                    this.CObecTxtField = value;
                    this.RaisePropertyChanged("CObecTxt");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string CisDomu
        {
            get
            {
                return this.CisDomuField;
            }
            set
            {
                if ((object.ReferenceEquals(this.CisDomuField, value) != true))
                {
                    this.CisDomuField = value;
                    this.RaisePropertyChanged("CisDomu");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string CisDomuDruh
        {
            get
            {
                return this.CisDomuDruhField;
            }
            set
            {
                if ((object.ReferenceEquals(this.CisDomuDruhField, value) != true))
                {
                    this.CisDomuDruhField = value;
                    this.RaisePropertyChanged("CisDomuDruh");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string CisO
        {
            get
            {
                return this.CisOField;
            }
            set
            {
                if ((object.ReferenceEquals(this.CisOField, value) != true))
                {
                    this.CisOField = value;
                    this.RaisePropertyChanged("CisO");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string CisOZnak
        {
            get
            {
                return this.CisOZnakField;
            }
            set
            {
                if ((object.ReferenceEquals(this.CisOZnakField, value) != true))
                {
                    this.CisOZnakField = value;
                    this.RaisePropertyChanged("CisOZnak");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string MCObecKod
        {
            get
            {
                return this.MCObecKodField;
            }
            set
            {
                if ((object.ReferenceEquals(this.MCObecKodField, value) != true))
                {
                    this.MCObecKodField = value;
                    this.RaisePropertyChanged("MCObecKod");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string MCObecKodCSU
        {
            get
            {
                return this.MCObecKodCSUField;
            }
            set
            {
                if ((object.ReferenceEquals(this.MCObecKodCSUField, value) != true))
                {
                    this.MCObecKodCSUField = value;
                    this.RaisePropertyChanged("MCObecKodCSU");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string MCObecTxt
        {
            get
            {
                return this.MCObecTxtField;
            }
            set
            {
                if ((object.ReferenceEquals(this.MCObecTxtField, value) != true))
                {
                    this.MCObecTxtField = value;
                    this.RaisePropertyChanged("MCObecTxt");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ObecKod
        {
            get
            {
                return this.ObecKodField;
            }
            set
            {
                if ((object.ReferenceEquals(this.ObecKodField, value) != true))
                {
                    this.ObecKodField = value;
                    this.RaisePropertyChanged("ObecKod");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ObecKodCSU
        {
            get
            {
                return this.ObecKodCSUField;
            }
            set
            {
                if ((object.ReferenceEquals(this.ObecKodCSUField, value) != true))
                {
                    this.ObecKodCSUField = value;
                    this.RaisePropertyChanged("ObecKodCSU");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string ObecTxt
        {
            get
            {
                return this.ObecTxtField;
            }
            set
            {
                if ((object.ReferenceEquals(this.ObecTxtField, value) != true))
                {
                    this.ObecTxtField = value;
                    this.RaisePropertyChanged("ObecTxt");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string OkresKod
        {
            get
            {
                return this.OkresKodField;
            }
            set
            {
                if ((object.ReferenceEquals(this.OkresKodField, value) != true))
                {
                    this.OkresKodField = value;
                    this.RaisePropertyChanged("OkresKod");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string OkresKodCSU
        {
            get
            {
                return this.OkresKodCSUField;
            }
            set
            {
                if ((object.ReferenceEquals(this.OkresKodCSUField, value) != true))
                {
                    this.OkresKodCSUField = value;
                    this.RaisePropertyChanged("OkresKodCSU");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string OkresTxt
        {
            get
            {
                return this.OkresTxtField;
            }
            set
            {
                if ((object.ReferenceEquals(this.OkresTxtField, value) != true))
                {
                    this.OkresTxtField = value;
                    this.RaisePropertyChanged("OkresTxt");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string PSC
        {
            get
            {
                return this.PSCField;
            }
            set
            {
                if ((object.ReferenceEquals(this.PSCField, value) != true))
                {
                    this.PSCField = value;
                    this.RaisePropertyChanged("PSC");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string SpObecKod
        {
            get
            {
                return this.SpObecKodField;
            }
            set
            {
                if ((object.ReferenceEquals(this.SpObecKodField, value) != true))
                {
                    this.SpObecKodField = value;
                    this.RaisePropertyChanged("SpObecKod");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string SpObecKodCSU
        {
            get
            {
                return this.SpObecKodCSUField;
            }
            set
            {
                if ((object.ReferenceEquals(this.SpObecKodCSUField, value) != true))
                {
                    this.SpObecKodCSUField = value;
                    this.RaisePropertyChanged("SpObecKodCSU");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string SpObecTxt
        {
            get
            {
                return this.SpObecTxtField;
            }
            set
            {
                if ((object.ReferenceEquals(this.SpObecTxtField, value) != true))
                {
                    this.SpObecTxtField = value;
                    this.RaisePropertyChanged("SpObecTxt");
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
        public string TypPobytuOd
        {
            get
            {
                return this.TypPobytuOdField;
            }
            set
            {
                if ((object.ReferenceEquals(this.TypPobytuOdField, value) != true))
                {
                    this.TypPobytuOdField = value;
                    this.RaisePropertyChanged("TypPobytuOd");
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
        public string UliceKod
        {
            get
            {
                return this.UliceKodField;
            }
            set
            {
                if ((object.ReferenceEquals(this.UliceKodField, value) != true))
                {
                    this.UliceKodField = value;
                    this.RaisePropertyChanged("UliceKod");
                }
            }
        }

        [System.Runtime.Serialization.DataMemberAttribute()]
        public string UliceTxt
        {
            get
            {
                return this.UliceTxtField;
            }
            set
            {
                if ((object.ReferenceEquals(this.UliceTxtField, value) != true))
                {
                    this.UliceTxtField = value;
                    this.RaisePropertyChanged("UliceTxt");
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
