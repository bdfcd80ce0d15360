#pragma warning disable

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40 {
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:ZAM_1_04:v1")]
    public partial class VykazRadekType {
        
        private decimal pocetZamestnancuRozpocetSchvalenyField;
        
        private decimal pocetZamestnancuRozpocetSchvalenyEUFMField;
        
        private decimal pocetZamestnancuRozpocetPoZmenachPrumerField;
        
        private decimal pocetZamestnancuRozpocetPoZmenachEUFMField;
        
        private decimal pocetZamestnancuSkutecnostPrumerField;
        
        private decimal pocetZamestnancuSkutecnostLimitRegulaceEUFMField;
        
        private decimal pocetZamestnancuSkutecnostLimitRegulaceOstatniField;
        
        private decimal pocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneEUFMField;
        
        private decimal pocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneOstatniField;
        
        private decimal pocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveEUFMField;
        
        private decimal pocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveOstatniField;
        
        private decimal pocetZamestancuSkutecnostUvazkyPocetField;
        
        private decimal pocetZamestancuSkutecnostUvazkyPocetEUFMField;
        
        public decimal PocetZamestnancuRozpocetSchvaleny {
            get {
                return this.pocetZamestnancuRozpocetSchvalenyField;
            }
            set {
                this.pocetZamestnancuRozpocetSchvalenyField = value;
            }
        }
        
        public decimal PocetZamestnancuRozpocetSchvalenyEUFM {
            get {
                return this.pocetZamestnancuRozpocetSchvalenyEUFMField;
            }
            set {
                this.pocetZamestnancuRozpocetSchvalenyEUFMField = value;
            }
        }
        
        public decimal PocetZamestnancuRozpocetPoZmenachPrumer {
            get {
                return this.pocetZamestnancuRozpocetPoZmenachPrumerField;
            }
            set {
                this.pocetZamestnancuRozpocetPoZmenachPrumerField = value;
            }
        }
        
        public decimal PocetZamestnancuRozpocetPoZmenachEUFM {
            get {
                return this.pocetZamestnancuRozpocetPoZmenachEUFMField;
            }
            set {
                this.pocetZamestnancuRozpocetPoZmenachEUFMField = value;
            }
        }
        
        public decimal PocetZamestnancuSkutecnostPrumer {
            get {
                return this.pocetZamestnancuSkutecnostPrumerField;
            }
            set {
                this.pocetZamestnancuSkutecnostPrumerField = value;
            }
        }
        
        public decimal PocetZamestnancuSkutecnostLimitRegulaceEUFM {
            get {
                return this.pocetZamestnancuSkutecnostLimitRegulaceEUFMField;
            }
            set {
                this.pocetZamestnancuSkutecnostLimitRegulaceEUFMField = value;
            }
        }
        
        public decimal PocetZamestnancuSkutecnostLimitRegulaceOstatni {
            get {
                return this.pocetZamestnancuSkutecnostLimitRegulaceOstatniField;
            }
            set {
                this.pocetZamestnancuSkutecnostLimitRegulaceOstatniField = value;
            }
        }
        
        public decimal PocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneEUFM {
            get {
                return this.pocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneEUFMField;
            }
            set {
                this.pocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneEUFMField = value;
            }
        }
        
        public decimal PocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneOstatni {
            get {
                return this.pocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneOstatniField;
            }
            set {
                this.pocetZamestnancuSkutecnostMimoLimitVydajeNespotrebovaneOstatniField = value;
            }
        }
        
        public decimal PocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveEUFM {
            get {
                return this.pocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveEUFMField;
            }
            set {
                this.pocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveEUFMField = value;
            }
        }
        
        public decimal PocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveOstatni {
            get {
                return this.pocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveOstatniField;
            }
            set {
                this.pocetZamestnancuSkutecnostMimoLimitZdrojeMimorozpoctoveOstatniField = value;
            }
        }
        
        public decimal PocetZamestancuSkutecnostUvazkyPocet {
            get {
                return this.pocetZamestancuSkutecnostUvazkyPocetField;
            }
            set {
                this.pocetZamestancuSkutecnostUvazkyPocetField = value;
            }
        }
        
        public decimal PocetZamestancuSkutecnostUvazkyPocetEUFM {
            get {
                return this.pocetZamestancuSkutecnostUvazkyPocetEUFMField;
            }
            set {
                this.pocetZamestancuSkutecnostUvazkyPocetEUFMField = value;
            }
        }
    }
}
