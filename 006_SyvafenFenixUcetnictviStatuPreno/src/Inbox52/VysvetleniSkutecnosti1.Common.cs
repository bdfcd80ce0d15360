namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:VysvetleniSkutecnosti:v1")]
    public class CastIIIType {
        
        private PopisTextType komentarField;
        
        /// <remarks/>
        public PopisTextType Komentar {
            get {
                return this.komentarField;
            }
            set {
                this.komentarField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="RadekType", Namespace="urn:cz:isvs:micr:schemas:VysvetleniSkutecnosti:v1")]
    public class RadekType3 {
        
        private SkladbaRozpoctovaPodseskupeniType polozkaPodseskupeniField;
        
        private FinancniCastkaType castkaVysvetlovanaField;
        
        private PopisTextType vysvetleniField;
        
        /// <remarks/>
        public SkladbaRozpoctovaPodseskupeniType PolozkaPodseskupeni {
            get {
                return this.polozkaPodseskupeniField;
            }
            set {
                this.polozkaPodseskupeniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType CastkaVysvetlovana {
            get {
                return this.castkaVysvetlovanaField;
            }
            set {
                this.castkaVysvetlovanaField = value;
            }
        }
        
        /// <remarks/>
        public PopisTextType Vysvetleni {
            get {
                return this.vysvetleniField;
            }
            set {
                this.vysvetleniField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="RadekType", Namespace="urn:cz:isvs:micr:schemas:PoskytnuteTransfery:v1")]
    public class RadekType2 {
        
        private PopisTextType2 titulDotacniField;
        
        private FinancniCastkaType transferySchvaleneHodnotaField;
        
        private FinancniCastkaType transferySkutecnostHodnotaField;
        
        /// <remarks/>
        public PopisTextType2 TitulDotacni {
            get {
                return this.titulDotacniField;
            }
            set {
                this.titulDotacniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType TransferySchvaleneHodnota {
            get {
                return this.transferySchvaleneHodnotaField;
            }
            set {
                this.transferySchvaleneHodnotaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType TransferySkutecnostHodnota {
            get {
                return this.transferySkutecnostHodnotaField;
            }
            set {
                this.transferySkutecnostHodnotaField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast1RadekType", Namespace="urn:cz:isvs:micr:schemas:PrehledUveru:v1")]
    public class Cast1RadekType2 {
        
        private PartnerSubjektOsobaIdentifikaceType partnerField;
        
        private UverZapujckaNFVVycetType uverZapujckaNFVField;
        
        private PopisTextType1 ucelPopisField;
        
        private MenaKodVycetType menaKodField;
        
        private FinancniCastkaType uverZapujckaHodnotaField;
        
        private FinancniCastkaType uverZapujckaCerpaniHodnotaField;
        
        private FinancniCastkaType uverZapujckaJistinaSplacenaField;
        
        private FinancniCastkaType uverZapujckaUrokyZaplaceneField;
        
        private UrokSazbaType urokSazbaField;
        
        private DatumType smlouvaDatumField;
        
        private DatumType splatnostDatumField;
        
        private RuceniZpusobVycetType ruceniZpusobField;
        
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
        public PopisTextType1 UcelPopis {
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
        public RuceniZpusobVycetType RuceniZpusob {
            get {
                return this.ruceniZpusobField;
            }
            set {
                this.ruceniZpusobField = value;
            }
        }
    }
}
