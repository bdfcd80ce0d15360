namespace Syvafen.IDM.ISZR.RppVypisOpravneniNaProvedeniSluzby {
    using System.Xml.Serialization;
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1")]
    public class AgendaEditType {
        
        private string nazevField;
        
        private System.DateTime datumVznikuField;
        
        private bool datumVznikuFieldSpecified;
        
        private System.DateTime datumZanikuField;
        
        private bool datumZanikuFieldSpecified;
        
        private string registrujiciOvmField;
        
        private System.DateTime platnostOdField;
        
        private System.DateTime platnostDoField;
        
        private bool platnostDoFieldSpecified;
        
        private bool zmenaMoField;
        
        private TypZmenyEditType typZmenyField;
        
        private bool typZmenyFieldSpecified;
        
        private string poznamkaField;
        
        private StavRppType stavField;
        
        private bool stavFieldSpecified;
        
        private StavRppType stavOhlasovateleField;
        
        private bool stavOhlasovateleFieldSpecified;
        
        public string Nazev {
            get {
                return this.nazevField;
            }
            set {
                this.nazevField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DatumVzniku {
            get {
                return this.datumVznikuField;
            }
            set {
                this.datumVznikuField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DatumVznikuSpecified {
            get {
                return this.datumVznikuFieldSpecified;
            }
            set {
                this.datumVznikuFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime DatumZaniku {
            get {
                return this.datumZanikuField;
            }
            set {
                this.datumZanikuField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DatumZanikuSpecified {
            get {
                return this.datumZanikuFieldSpecified;
            }
            set {
                this.datumZanikuFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string RegistrujiciOvm {
            get {
                return this.registrujiciOvmField;
            }
            set {
                this.registrujiciOvmField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime PlatnostOd {
            get {
                return this.platnostOdField;
            }
            set {
                this.platnostOdField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="date")]
        public System.DateTime PlatnostDo {
            get {
                return this.platnostDoField;
            }
            set {
                this.platnostDoField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PlatnostDoSpecified {
            get {
                return this.platnostDoFieldSpecified;
            }
            set {
                this.platnostDoFieldSpecified = value;
            }
        }
        
        public bool ZmenaMo {
            get {
                return this.zmenaMoField;
            }
            set {
                this.zmenaMoField = value;
            }
        }
        
        public TypZmenyEditType TypZmeny {
            get {
                return this.typZmenyField;
            }
            set {
                this.typZmenyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TypZmenySpecified {
            get {
                return this.typZmenyFieldSpecified;
            }
            set {
                this.typZmenyFieldSpecified = value;
            }
        }
        
        public string Poznamka {
            get {
                return this.poznamkaField;
            }
            set {
                this.poznamkaField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public StavRppType stav {
            get {
                return this.stavField;
            }
            set {
                this.stavField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stavSpecified {
            get {
                return this.stavFieldSpecified;
            }
            set {
                this.stavFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public StavRppType stavOhlasovatele {
            get {
                return this.stavOhlasovateleField;
            }
            set {
                this.stavOhlasovateleField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stavOhlasovateleSpecified {
            get {
                return this.stavOhlasovateleFieldSpecified;
            }
            set {
                this.stavOhlasovateleFieldSpecified = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1")]
    public class PrevedenaSluzbaType {
        
        private string identifikatorSluzbyField;
        
        private string identifikatorOvmField;
        
        public string IdentifikatorSluzby {
            get {
                return this.identifikatorSluzbyField;
            }
            set {
                this.identifikatorSluzbyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string IdentifikatorOvm {
            get {
                return this.identifikatorOvmField;
            }
            set {
                this.identifikatorOvmField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1")]
    public class SluzbaPracovisteType {
        
        private string identifikatorSluzbyField;
        
        private bool neposkytujiField;
        
        private bool neposkytujiFieldSpecified;
        
        private long[] seznamKoduPracovisteField;
        
        public string IdentifikatorSluzby {
            get {
                return this.identifikatorSluzbyField;
            }
            set {
                this.identifikatorSluzbyField = value;
            }
        }
        
        public bool Neposkytuji {
            get {
                return this.neposkytujiField;
            }
            set {
                this.neposkytujiField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool NeposkytujiSpecified {
            get {
                return this.neposkytujiFieldSpecified;
            }
            set {
                this.neposkytujiFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("KodPracoviste", Namespace="urn:cz:isvs:rpp:schemas:RppTypy:v1", IsNullable=false)]
        public long[] SeznamKoduPracoviste {
            get {
                return this.seznamKoduPracovisteField;
            }
            set {
                this.seznamKoduPracovisteField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1")]
    public class PovolenaSluzbaVsStatutType {
        
        private string sluzbaField;
        
        private bool odebranoField;
        
        private bool odebranoFieldSpecified;
        
        private PoskytovatelType[] seznamPoskytovateluField;
        
        public string Sluzba {
            get {
                return this.sluzbaField;
            }
            set {
                this.sluzbaField = value;
            }
        }
        
        public bool Odebrano {
            get {
                return this.odebranoField;
            }
            set {
                this.odebranoField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool OdebranoSpecified {
            get {
                return this.odebranoFieldSpecified;
            }
            set {
                this.odebranoFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Poskytovatel", IsNullable=false)]
        public PoskytovatelType[] SeznamPoskytovatelu {
            get {
                return this.seznamPoskytovateluField;
            }
            set {
                this.seznamPoskytovateluField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1")]
    public class OpravneniUdajStatutType {
        
        private string kodUdajeField;
        
        private string opravneniTypField;
        
        private string kodOvmField;
        
        private string kodCinnostiField;
        
        private bool odebranoField;
        
        private bool odebranoFieldSpecified;
        
        private bool automatickeOpravneniField;
        
        private UstanoveniPravnihoPredpisuType[] seznamUstanoveniField;
        
        public string KodUdaje {
            get {
                return this.kodUdajeField;
            }
            set {
                this.kodUdajeField = value;
            }
        }
        
        public string OpravneniTyp {
            get {
                return this.opravneniTypField;
            }
            set {
                this.opravneniTypField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodOvm {
            get {
                return this.kodOvmField;
            }
            set {
                this.kodOvmField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodCinnosti {
            get {
                return this.kodCinnostiField;
            }
            set {
                this.kodCinnostiField = value;
            }
        }
        
        public bool Odebrano {
            get {
                return this.odebranoField;
            }
            set {
                this.odebranoField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool OdebranoSpecified {
            get {
                return this.odebranoFieldSpecified;
            }
            set {
                this.odebranoFieldSpecified = value;
            }
        }
        
        public bool AutomatickeOpravneni {
            get {
                return this.automatickeOpravneniField;
            }
            set {
                this.automatickeOpravneniField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("UstanoveniPp", Namespace="urn:cz:isvs:rpp:schemas:RppTypy:v1", IsNullable=false)]
        public UstanoveniPravnihoPredpisuType[] SeznamUstanoveni {
            get {
                return this.seznamUstanoveniField;
            }
            set {
                this.seznamUstanoveniField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1")]
    public class SubjektUkonuType {
        
        private string typSubjektuField;
        
        private string mistniPrislusnostField;
        
        public string TypSubjektu {
            get {
                return this.typSubjektuField;
            }
            set {
                this.typSubjektuField = value;
            }
        }
        
        public string MistniPrislusnost {
            get {
                return this.mistniPrislusnostField;
            }
            set {
                this.mistniPrislusnostField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1")]
    public class PovolenyUkonOvmStatutType {
        
        private string ukonField;
        
        private string kodOvmField;
        
        private bool odebranoField;
        
        private bool odebranoFieldSpecified;
        
        private SubjektUkonuType[] seznamSubjektUkonuField;
        
        public string Ukon {
            get {
                return this.ukonField;
            }
            set {
                this.ukonField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodOvm {
            get {
                return this.kodOvmField;
            }
            set {
                this.kodOvmField = value;
            }
        }
        
        public bool Odebrano {
            get {
                return this.odebranoField;
            }
            set {
                this.odebranoField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool OdebranoSpecified {
            get {
                return this.odebranoFieldSpecified;
            }
            set {
                this.odebranoFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("SubjektUkonu", IsNullable=false)]
        public SubjektUkonuType[] SeznamSubjektUkonu {
            get {
                return this.seznamSubjektUkonuField;
            }
            set {
                this.seznamSubjektUkonuField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1")]
    public class PovolenaCinnostOvmStatutType {
        
        private string cinnostAgendyField;
        
        private string kodOvmField;
        
        private bool odebranoField;
        
        private bool odebranoFieldSpecified;
        
        private int[] seznamKoduAisField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string CinnostAgendy {
            get {
                return this.cinnostAgendyField;
            }
            set {
                this.cinnostAgendyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodOvm {
            get {
                return this.kodOvmField;
            }
            set {
                this.kodOvmField = value;
            }
        }
        
        public bool Odebrano {
            get {
                return this.odebranoField;
            }
            set {
                this.odebranoField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool OdebranoSpecified {
            get {
                return this.odebranoFieldSpecified;
            }
            set {
                this.odebranoFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("KodAis", IsNullable=false)]
        public int[] SeznamKoduAis {
            get {
                return this.seznamKoduAisField;
            }
            set {
                this.seznamKoduAisField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1")]
    public class UdajZmenaType {
        
        private string kodField;
        
        private string nazevField;
        
        private string popisField;
        
        private bool verejnyField;
        
        private string kratkyNazevField;
        
        private string dlouhyNazevField;
        
        private string asciiNazevField;
        
        private string datovyTypField;
        
        private UstanoveniPravnihoPredpisuType[] seznamUstanoveniPpField;
        
        private long[] seznamCharakteristikField;
        
        private StavRppType stavUdajeField;
        
        public string Kod {
            get {
                return this.kodField;
            }
            set {
                this.kodField = value;
            }
        }
        
        public string Nazev {
            get {
                return this.nazevField;
            }
            set {
                this.nazevField = value;
            }
        }
        
        public string Popis {
            get {
                return this.popisField;
            }
            set {
                this.popisField = value;
            }
        }
        
        public bool Verejny {
            get {
                return this.verejnyField;
            }
            set {
                this.verejnyField = value;
            }
        }
        
        public string KratkyNazev {
            get {
                return this.kratkyNazevField;
            }
            set {
                this.kratkyNazevField = value;
            }
        }
        
        public string DlouhyNazev {
            get {
                return this.dlouhyNazevField;
            }
            set {
                this.dlouhyNazevField = value;
            }
        }
        
        public string AsciiNazev {
            get {
                return this.asciiNazevField;
            }
            set {
                this.asciiNazevField = value;
            }
        }
        
        public string DatovyTyp {
            get {
                return this.datovyTypField;
            }
            set {
                this.datovyTypField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("UstanoveniPp", Namespace="urn:cz:isvs:rpp:schemas:RppTypy:v1", IsNullable=false)]
        public UstanoveniPravnihoPredpisuType[] SeznamUstanoveniPp {
            get {
                return this.seznamUstanoveniPpField;
            }
            set {
                this.seznamUstanoveniPpField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("IdCharakteristiky", IsNullable=false)]
        public long[] SeznamCharakteristik {
            get {
                return this.seznamCharakteristikField;
            }
            set {
                this.seznamCharakteristikField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public StavRppType stavUdaje {
            get {
                return this.stavUdajeField;
            }
            set {
                this.stavUdajeField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1")]
    public class ObjektUdajZmenaType {
        
        private string kodField;
        
        private string nazevField;
        
        private string popisField;
        
        private string kratkyNazevField;
        
        private string dlouhyNazevField;
        
        private string asciiNazevField;
        
        private string datovyTypField;
        
        private int[] seznamKoduAisField;
        
        private UstanoveniPravnihoPredpisuType[] seznamUstanoveniPpField;
        
        private UdajZmenaType[] seznamUdajZmenaField;
        
        private StavRppType stavObjektuField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string Kod {
            get {
                return this.kodField;
            }
            set {
                this.kodField = value;
            }
        }
        
        public string Nazev {
            get {
                return this.nazevField;
            }
            set {
                this.nazevField = value;
            }
        }
        
        public string Popis {
            get {
                return this.popisField;
            }
            set {
                this.popisField = value;
            }
        }
        
        public string KratkyNazev {
            get {
                return this.kratkyNazevField;
            }
            set {
                this.kratkyNazevField = value;
            }
        }
        
        public string DlouhyNazev {
            get {
                return this.dlouhyNazevField;
            }
            set {
                this.dlouhyNazevField = value;
            }
        }
        
        public string AsciiNazev {
            get {
                return this.asciiNazevField;
            }
            set {
                this.asciiNazevField = value;
            }
        }
        
        public string DatovyTyp {
            get {
                return this.datovyTypField;
            }
            set {
                this.datovyTypField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("KodAis", IsNullable=false)]
        public int[] SeznamKoduAis {
            get {
                return this.seznamKoduAisField;
            }
            set {
                this.seznamKoduAisField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("UstanoveniPp", Namespace="urn:cz:isvs:rpp:schemas:RppTypy:v1", IsNullable=false)]
        public UstanoveniPravnihoPredpisuType[] SeznamUstanoveniPp {
            get {
                return this.seznamUstanoveniPpField;
            }
            set {
                this.seznamUstanoveniPpField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Udaj", IsNullable=false)]
        public UdajZmenaType[] SeznamUdajZmena {
            get {
                return this.seznamUdajZmenaField;
            }
            set {
                this.seznamUdajZmenaField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public StavRppType stavObjektu {
            get {
                return this.stavObjektuField;
            }
            set {
                this.stavObjektuField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1")]
    public class HodnotaType {
        
        private string hodnotaField;
        
        private string nazevSloupceField;

        public string Hodnota {
            get {
                return this.hodnotaField;
            }
            set {
                this.hodnotaField = value;
            }
        }
        
        public string NazevSloupce {
            get {
                return this.nazevSloupceField;
            }
            set {
                this.nazevSloupceField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1")]
    public class OperaceType {
        
        private long idRadkuField;
        
        private string kodField;
        
        private TypOperaceCisType typOperaceField;
        
        private HodnotaType[] seznamRadkuCiselnikuField;
        
        public long IdRadku {
            get {
                return this.idRadkuField;
            }
            set {
                this.idRadkuField = value;
            }
        }
        
        public string Kod {
            get {
                return this.kodField;
            }
            set {
                this.kodField = value;
            }
        }
        
        public TypOperaceCisType TypOperace {
            get {
                return this.typOperaceField;
            }
            set {
                this.typOperaceField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("RadekCiselniku", IsNullable=false)]
        public HodnotaType[] SeznamRadkuCiselniku {
            get {
                return this.seznamRadkuCiselnikuField;
            }
            set {
                this.seznamRadkuCiselnikuField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1")]
    public class PrevedenaCinnostType {
        
        private string kodCinnostiField;
        
        private string identifikatorOvmField;
        
        private string kodPrurezCinnostiField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodCinnosti {
            get {
                return this.kodCinnostiField;
            }
            set {
                this.kodCinnostiField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string IdentifikatorOvm {
            get {
                return this.identifikatorOvmField;
            }
            set {
                this.identifikatorOvmField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodPrurezCinnosti {
            get {
                return this.kodPrurezCinnostiField;
            }
            set {
                this.kodPrurezCinnostiField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1")]
    public class UkonNaZadostEditType {
        
        private string identifikatorField;
        
        private string nazevField;
        
        private string popisField;
        
        private string formaUkonuField;
        
        private DefPracovisteType defPracovisteField;
        
        private bool defPracovisteFieldSpecified;
        
        private int[] seznamKoduAisField;
        
        private UkonCinnostType[] seznamUkonuCinnostiField;
        
        private SubjektUkonuOsType[] seznamSubjektUkonuOsField;
        
        private UstanoveniPravnihoPredpisuType[] seznamUstanoveniPpField;
        
        private StavRppType stavField;
        
        private bool stavFieldSpecified;
        
        public string Identifikator {
            get {
                return this.identifikatorField;
            }
            set {
                this.identifikatorField = value;
            }
        }
        
        public string Nazev {
            get {
                return this.nazevField;
            }
            set {
                this.nazevField = value;
            }
        }
        
        public string Popis {
            get {
                return this.popisField;
            }
            set {
                this.popisField = value;
            }
        }
        
        public string FormaUkonu {
            get {
                return this.formaUkonuField;
            }
            set {
                this.formaUkonuField = value;
            }
        }
        
        public DefPracovisteType DefPracoviste {
            get {
                return this.defPracovisteField;
            }
            set {
                this.defPracovisteField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DefPracovisteSpecified {
            get {
                return this.defPracovisteFieldSpecified;
            }
            set {
                this.defPracovisteFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("KodAis", IsNullable=false)]
        public int[] SeznamKoduAis {
            get {
                return this.seznamKoduAisField;
            }
            set {
                this.seznamKoduAisField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("UkonCinnost", Namespace="urn:cz:isvs:rpp:schemas:RppTypy:v1", IsNullable=false)]
        public UkonCinnostType[] SeznamUkonuCinnosti {
            get {
                return this.seznamUkonuCinnostiField;
            }
            set {
                this.seznamUkonuCinnostiField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("SubjektUkonuOs", Namespace="urn:cz:isvs:rpp:schemas:RppTypy:v1", IsNullable=false)]
        public SubjektUkonuOsType[] SeznamSubjektUkonuOs {
            get {
                return this.seznamSubjektUkonuOsField;
            }
            set {
                this.seznamSubjektUkonuOsField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("UstanoveniPp", Namespace="urn:cz:isvs:rpp:schemas:RppTypy:v1", IsNullable=false)]
        public UstanoveniPravnihoPredpisuType[] SeznamUstanoveniPp {
            get {
                return this.seznamUstanoveniPpField;
            }
            set {
                this.seznamUstanoveniPpField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public StavRppType stav {
            get {
                return this.stavField;
            }
            set {
                this.stavField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stavSpecified {
            get {
                return this.stavFieldSpecified;
            }
            set {
                this.stavFieldSpecified = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppTypy:v1")]
    public class UkonCinnostType {
        
        private string kodCinnostiField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodCinnosti {
            get {
                return this.kodCinnostiField;
            }
            set {
                this.kodCinnostiField = value;
            }
        }

    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1")]
    public class UkonNaZadostZapisType {
        
        private string identifikatorField;
        
        private string nazevField;
        
        private string popisField;
        
        private string formaUkonuField;
        
        private DefPracovisteType defPracovisteField;
        
        private bool defPracovisteFieldSpecified;
        
        private int[] seznamKoduAisField;
        
        private UkonCinnostType[] seznamUkonuCinnostiField;
        
        private SubjektUkonuOsType[] seznamSubjektUkonuOsField;
        
        private UstanoveniPravnihoPredpisuType[] seznamUstanoveniPpField;
        
        public string Identifikator {
            get {
                return this.identifikatorField;
            }
            set {
                this.identifikatorField = value;
            }
        }
        
        public string Nazev {
            get {
                return this.nazevField;
            }
            set {
                this.nazevField = value;
            }
        }
        
        public string Popis {
            get {
                return this.popisField;
            }
            set {
                this.popisField = value;
            }
        }
        
        public string FormaUkonu {
            get {
                return this.formaUkonuField;
            }
            set {
                this.formaUkonuField = value;
            }
        }
        
        public DefPracovisteType DefPracoviste {
            get {
                return this.defPracovisteField;
            }
            set {
                this.defPracovisteField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DefPracovisteSpecified {
            get {
                return this.defPracovisteFieldSpecified;
            }
            set {
                this.defPracovisteFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("KodAis", IsNullable=false)]
        public int[] SeznamKoduAis {
            get {
                return this.seznamKoduAisField;
            }
            set {
                this.seznamKoduAisField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("UkonCinnost", Namespace="urn:cz:isvs:rpp:schemas:RppTypy:v1", IsNullable=false)]
        public UkonCinnostType[] SeznamUkonuCinnosti {
            get {
                return this.seznamUkonuCinnostiField;
            }
            set {
                this.seznamUkonuCinnostiField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("SubjektUkonuOs", Namespace="urn:cz:isvs:rpp:schemas:RppTypy:v1", IsNullable=false)]
        public SubjektUkonuOsType[] SeznamSubjektUkonuOs {
            get {
                return this.seznamSubjektUkonuOsField;
            }
            set {
                this.seznamSubjektUkonuOsField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("UstanoveniPp", Namespace="urn:cz:isvs:rpp:schemas:RppTypy:v1", IsNullable=false)]
        public UstanoveniPravnihoPredpisuType[] SeznamUstanoveniPp {
            get {
                return this.seznamUstanoveniPpField;
            }
            set {
                this.seznamUstanoveniPpField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1")]
    public class CinnostVAgendeType {
        
        private string kodCinnostiAgendyField;
        
        private bool nevykonavamField;
        
        private bool nevykonavamFieldSpecified;
        
        private string kodPrurezCinnostiField;
        
        private int[] seznamKoduAisField;
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodCinnostiAgendy {
            get {
                return this.kodCinnostiAgendyField;
            }
            set {
                this.kodCinnostiAgendyField = value;
            }
        }
        
        public bool Nevykonavam {
            get {
                return this.nevykonavamField;
            }
            set {
                this.nevykonavamField = value;
            }
        }
        
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool NevykonavamSpecified {
            get {
                return this.nevykonavamFieldSpecified;
            }
            set {
                this.nevykonavamFieldSpecified = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
        public string KodPrurezCinnosti {
            get {
                return this.kodPrurezCinnostiField;
            }
            set {
                this.kodPrurezCinnostiField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("KodAis", IsNullable=false)]
        public int[] SeznamKoduAis {
            get {
                return this.seznamKoduAisField;
            }
            set {
                this.seznamKoduAisField = value;
            }
        }
    }
}
