namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox51 {
    /// <remarks/>
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast1RadekType", Namespace="urn:cz:isvs:micr:schemas:PrehledUveru:v1")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.SerializableAttribute()]
    public partial class Cast1RadekType2 {
        
        private PartnerSubjektOsobaIdentifikaceType partnerField;
        
        private UverZapujckaNFVVycetType uverZapujckaNFVField;
        
        private PopisTextType ucelPopisField;
        
        private MenaKodVycetType menaKodField;
        
        private FinancniCastkaType uverZapujckaHodnotaField;
        
        private FinancniCastkaType uverZapujckaCerpaniHodnotaField;
        
        private FinancniCastkaType uverZapujckaJistinaSplacenaField;
        
        private FinancniCastkaType uverZapujckaUrokyZaplaceneField;

        private UrokSazbaType urokSazbaField;
        
        private DatumType smlouvaDatumField;
        
        private DatumType splatnostDatumField;
        
        private PopisTextType ruceniZpusobField;
        
        /// <remarks/>
        public PartnerSubjektOsobaIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        /// <remarks/>
        public UverZapujckaNFVVycetType UverZapujckaNFV {
            get {
                return this.uverZapujckaNFVField;
            }
            set {
                this.uverZapujckaNFVField = value;
            }
        }
        
        /// <remarks/>
        public PopisTextType UcelPopis {
            get {
                return this.ucelPopisField;
            }
            set {
                this.ucelPopisField = value;
            }
        }
        
        /// <remarks/>
        public MenaKodVycetType MenaKod {
            get {
                return this.menaKodField;
            }
            set {
                this.menaKodField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType UverZapujckaHodnota {
            get {
                return this.uverZapujckaHodnotaField;
            }
            set {
                this.uverZapujckaHodnotaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType UverZapujckaCerpaniHodnota {
            get {
                return this.uverZapujckaCerpaniHodnotaField;
            }
            set {
                this.uverZapujckaCerpaniHodnotaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType UverZapujckaJistinaSplacena {
            get {
                return this.uverZapujckaJistinaSplacenaField;
            }
            set {
                this.uverZapujckaJistinaSplacenaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType UverZapujckaUrokyZaplacene {
            get {
                return this.uverZapujckaUrokyZaplaceneField;
            }
            set {
                this.uverZapujckaUrokyZaplaceneField = value;
            }
        }
        
        /// <remarks/>
        public UrokSazbaType UrokSazba {
            get {
                return this.urokSazbaField;
            }
            set {
                this.urokSazbaField = value;
            }
        }
        
        /// <remarks/>
        public DatumType SmlouvaDatum {
            get {
                return this.smlouvaDatumField;
            }
            set {
                this.smlouvaDatumField = value;
            }
        }
        
        /// <remarks/>
        public DatumType SplatnostDatum {
            get {
                return this.splatnostDatumField;
            }
            set {
                this.splatnostDatumField = value;
            }
        }
        
        /// <remarks/>
        public PopisTextType RuceniZpusob {
            get {
                return this.ruceniZpusobField;
            }
            set {
                this.ruceniZpusobField = value;
            }
        }
    }
}
