namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38
{
    using System.Xml.Serialization;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:ZAM_1_04:v1")]
    public class VykazRadekType
    {
        
        private decimal pocetZamestnancuRozpocetSchvalenyField;
        
        private decimal pocetZamestnancuRozpocetSchvalenyEUFMField;
        
        private decimal pocetZamestnancuRozpocetPoZmenachPrumerField;
        
        private decimal pocetZamestnancuRozpocetPoZmenachEUFMField;
        
        private decimal pocetZamestnancuSkutecnostPrumerField;

        private decimal pocetZamestnancuSkutecnostZdrojMimorozpoctovyEUFMField;

        private decimal pocetZamestnancuSkutecnostZdrojMimorozpoctovyOstatniField;

        private decimal pocetZamestnancuSkutecnostVydajeNespotrebovaneEUFMField;

        private decimal pocetZamestnancuSkutecnostVydajeNespotrebovaneOstatniField;

        private decimal pocetZamestnancuSkutecnostZdrojOstatniEUFMField;

        private decimal pocetZamestnancuSkutecnostZdrojOstatniOstatniField;

        private decimal pocetZamestancuSkutecnostUvazkyPocetField;

        private decimal pocetZamestancuSkutecnostUvazkyPocetEUFMField;

        public decimal PocetZamestnancuRozpocetSchvaleny
        {
            get
            {
                return this.pocetZamestnancuRozpocetSchvalenyField;
            }
            set
            {
                this.pocetZamestnancuRozpocetSchvalenyField = value;
            }
        }
        
        public decimal PocetZamestnancuRozpocetSchvalenyEUFM
        {
            get
            {
                return this.pocetZamestnancuRozpocetSchvalenyEUFMField;
            }
            set
            {
                this.pocetZamestnancuRozpocetSchvalenyEUFMField = value;
            }
        }
        
        public decimal PocetZamestnancuRozpocetPoZmenachPrumer
        {
            get
            {
                return this.pocetZamestnancuRozpocetPoZmenachPrumerField;
            }
            set
            {
                this.pocetZamestnancuRozpocetPoZmenachPrumerField = value;
            }
        }
        
        public decimal PocetZamestnancuRozpocetPoZmenachEUFM
        {
            get
            {
                return this.pocetZamestnancuRozpocetPoZmenachEUFMField;
            }
            set
            {
                this.pocetZamestnancuRozpocetPoZmenachEUFMField = value;
            }
        }
        
        public decimal PocetZamestnancuSkutecnostPrumer
        {
            get
            {
                return this.pocetZamestnancuSkutecnostPrumerField;
            }
            set
            {
                this.pocetZamestnancuSkutecnostPrumerField = value;
            }
        }

        public decimal PocetZamestnancuSkutecnostZdrojMimorozpoctovyEUFM {
            get {
                return this.pocetZamestnancuSkutecnostZdrojMimorozpoctovyEUFMField;
            }
            set {
                this.pocetZamestnancuSkutecnostZdrojMimorozpoctovyEUFMField = value;
            }
        }

        public decimal PocetZamestnancuSkutecnostZdrojMimorozpoctovyOstatni {
            get {
                return this.pocetZamestnancuSkutecnostZdrojMimorozpoctovyOstatniField;
            }
            set {
                this.pocetZamestnancuSkutecnostZdrojMimorozpoctovyOstatniField = value;
            }
        }

        public decimal PocetZamestnancuSkutecnostVydajeNespotrebovaneEUFM {
            get {
                return this.pocetZamestnancuSkutecnostVydajeNespotrebovaneEUFMField;
            }
            set {
                this.pocetZamestnancuSkutecnostVydajeNespotrebovaneEUFMField = value;
            }
        }

        public decimal PocetZamestnancuSkutecnostVydajeNespotrebovaneOstatni {
            get {
                return this.pocetZamestnancuSkutecnostVydajeNespotrebovaneOstatniField;
            }
            set {
                this.pocetZamestnancuSkutecnostVydajeNespotrebovaneOstatniField = value;
            }
        }

        public decimal PocetZamestnancuSkutecnostZdrojOstatniEUFM {
            get {
                return this.pocetZamestnancuSkutecnostZdrojOstatniEUFMField;
            }
            set {
                this.pocetZamestnancuSkutecnostZdrojOstatniEUFMField = value;
            }
        }

        public decimal PocetZamestnancuSkutecnostZdrojOstatniOstatni {
            get {
                return this.pocetZamestnancuSkutecnostZdrojOstatniOstatniField;
            }
            set {
                this.pocetZamestnancuSkutecnostZdrojOstatniOstatniField = value;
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
