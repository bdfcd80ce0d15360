namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36 {
    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CommonTypes:v1")]
    public class BankaUcetStructure {
        
        private IdentifikatorType itemField;
        
        private object item1Field;
        
        private RozsireniStructure rozsireniField;
        
        private string objektIDField;

        [System.Xml.Serialization.XmlElementAttribute("UcetCislo", typeof(UcetCisloType))]
        [System.Xml.Serialization.XmlElementAttribute("UcetIBANcislo", typeof(UcetIBANcisloType))]
        public IdentifikatorType Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }       

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("BankaKod", typeof(BankaKodType))]
        [System.Xml.Serialization.XmlElementAttribute("BankaSWIFTkod", typeof(BankaSWIFTkodType))]
        public object Item1 {
            get {
                return this.item1Field;
            }
            set {
                this.item1Field = value;
            }
        }

        /// <remarks/>
        public RozsireniStructure Rozsireni {
            get {
                return this.rozsireniField;
            }
            set {
                this.rozsireniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="token")]
        public string objektID {
            get {
                return this.objektIDField;
            }
            set {
                this.objektIDField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PenezniToky:v1")]
    public class KapitalVlastniRadekType {
        
        private PolozkaVykazUcetniType polozkaCisloField;
        
        private FinancniCastkaType obdobiMinuleField;
        
        private FinancniCastkaType stavZvyseniField;
        
        private FinancniCastkaType stavSnizeniField;
        
        private FinancniCastkaType obdobiBezneField;

        /// <remarks/>
        public PolozkaVykazUcetniType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiMinule {
            get {
                return this.obdobiMinuleField;
            }
            set {
                this.obdobiMinuleField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType StavZvyseni {
            get {
                return this.stavZvyseniField;
            }
            set {
                this.stavZvyseniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType StavSnizeni {
            get {
                return this.stavSnizeniField;
            }
            set {
                this.stavSnizeniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiBezne {
            get {
                return this.obdobiBezneField;
            }
            set {
                this.obdobiBezneField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:PenezniToky:v1")]
    public class PenezniTokyRadekType {
        
        private PolozkaVykazUcetniType polozkaCisloField;
        
        private FinancniCastkaType obdobiBezneField;

        /// <remarks/>
        public PolozkaVykazUcetniType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiBezne {
            get {
                return this.obdobiBezneField;
            }
            set {
                this.obdobiBezneField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztrat:v1")]
    public class RadekType {
        
        private PolozkaVykazUcetniType polozkaCisloField;
        
        private FinancniCastkaType obdobiBezneCinnostHlavniField;
        
        private FinancniCastkaType obdobiBezneCinnostHospodarskaField;
        
        private FinancniCastkaType obdobiMinuleCinnostHlavniField;
        
        private FinancniCastkaType obdobiMinuleCinnostHospodarskaField;

        /// <remarks/>
        public PolozkaVykazUcetniType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiBezneCinnostHlavni {
            get {
                return this.obdobiBezneCinnostHlavniField;
            }
            set {
                this.obdobiBezneCinnostHlavniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiBezneCinnostHospodarska {
            get {
                return this.obdobiBezneCinnostHospodarskaField;
            }
            set {
                this.obdobiBezneCinnostHospodarskaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiMinuleCinnostHlavni {
            get {
                return this.obdobiMinuleCinnostHlavniField;
            }
            set {
                this.obdobiMinuleCinnostHlavniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiMinuleCinnostHospodarska {
            get {
                return this.obdobiMinuleCinnostHospodarskaField;
            }
            set {
                this.obdobiMinuleCinnostHospodarskaField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Rozvaha:v1")]
    public class RadekPasivaType {
        
        private PolozkaVykazUcetniType polozkaCisloField;
        
        private FinancniCastkaType obdobiBezneField;
        
        private FinancniCastkaType obdobiMinuleField;

        /// <remarks/>
        public PolozkaVykazUcetniType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiBezne {
            get {
                return this.obdobiBezneField;
            }
            set {
                this.obdobiBezneField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiMinule {
            get {
                return this.obdobiMinuleField;
            }
            set {
                this.obdobiMinuleField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Rozvaha:v1")]
    public class RadekAktivaType {
        
        private PolozkaVykazUcetniType polozkaCisloField;
        
        private FinancniCastkaType obdobiBezneBruttoField;
        
        private FinancniCastkaType obdobiBezneNettoField;
        
        private FinancniCastkaType obdobiBezneKorekceField;
        
        private FinancniCastkaType obdobiMinuleField;

        /// <remarks/>
        public PolozkaVykazUcetniType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiBezneBrutto {
            get {
                return this.obdobiBezneBruttoField;
            }
            set {
                this.obdobiBezneBruttoField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiBezneNetto {
            get {
                return this.obdobiBezneNettoField;
            }
            set {
                this.obdobiBezneNettoField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiBezneKorekce {
            get {
                return this.obdobiBezneKorekceField;
            }
            set {
                this.obdobiBezneKorekceField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ObdobiMinule {
            get {
                return this.obdobiMinuleField;
            }
            set {
                this.obdobiMinuleField = value;
            }
        }
    }


    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public class MessageBodyType {
        
        private object itemField;

        [System.Xml.Serialization.XmlElementAttribute("VykazFin112SF", typeof(VykazFin112SF), Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazFin212M", typeof(VykazFin212M), Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazFin104OSS", typeof(VykazFin104OSS), Namespace="urn:cz:isvs:micr:schemas:Fin_REF:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazFinSPO", typeof(VykazFinSPO), Namespace="urn:cz:isvs:micr:schemas:Fin_SPO:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazFinSPORIS", typeof(VykazFinSPORIS), Namespace="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP10", typeof(VykazPAPDetailP10), Namespace="urn:cz:isvs:micr:schemas:PAP:Cast10:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP11", typeof(VykazPAPDetailP11), Namespace="urn:cz:isvs:micr:schemas:PAP:Cast11:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP12", typeof(VykazPAPDetailP12), Namespace="urn:cz:isvs:micr:schemas:PAP:Cast12:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP13", typeof(VykazPAPDetailP13), Namespace="urn:cz:isvs:micr:schemas:PAP:Cast13:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP14", typeof(VykazPAPDetailP14), Namespace="urn:cz:isvs:micr:schemas:PAP:Cast14:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP15", typeof(VykazPAPDetailP15), Namespace="urn:cz:isvs:micr:schemas:PAP:Cast15:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP16", typeof(VykazPAPDetailP16), Namespace="urn:cz:isvs:micr:schemas:PAP:Cast16:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPDetailP17", typeof(VykazPAPDetailP17), Namespace="urn:cz:isvs:micr:schemas:PAP:Cast17:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPAPSouhrn", typeof(VykazPAPSouhrn), Namespace="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPKPCast1", typeof(VykazPKPCast1), Namespace="urn:cz:isvs:micr:schemas:PKP:Cast1:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPKPCast2", typeof(VykazPKPCast2), Namespace="urn:cz:isvs:micr:schemas:PKP:Cast2:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPKPCast3", typeof(VykazPKPCast3), Namespace="urn:cz:isvs:micr:schemas:PKP:Cast3:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPKPCast4", typeof(VykazPKPCast4), Namespace="urn:cz:isvs:micr:schemas:PKP:Cast4:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPKPCast5", typeof(VykazPKPCast5), Namespace="urn:cz:isvs:micr:schemas:PKP:Cast5:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPKPCast6", typeof(VykazPKPCast6), Namespace="urn:cz:isvs:micr:schemas:PKP:Cast6:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazPKZ", typeof(VykazPKZ), Namespace="urn:cz:isvs:micr:schemas:PKZ:v1")]
        [System.Xml.Serialization.XmlElementAttribute("ZadankaPKZ", typeof(ZadankaPKZ), Namespace="urn:cz:isvs:micr:schemas:PKZ:v1")]
        [System.Xml.Serialization.XmlElementAttribute("PenezniPrijmyVydaje", typeof(PenezniPrijmyVydaje), Namespace="urn:cz:isvs:micr:schemas:PenezniPrijmyVydaje:v1")]
        [System.Xml.Serialization.XmlElementAttribute("PenezniTokyVlastniKapital", typeof(PenezniTokyVlastniKapital), Namespace="urn:cz:isvs:micr:schemas:PenezniToky:v1")]
        [System.Xml.Serialization.XmlElementAttribute("PenezniTokyVyhlaska503", typeof(PenezniTokyVyhlaska503), Namespace="urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1")]
        [System.Xml.Serialization.XmlElementAttribute("Rozvaha", typeof(Rozvaha), Namespace="urn:cz:isvs:micr:schemas:Rozvaha:v1")]
        [System.Xml.Serialization.XmlElementAttribute("RozvahaVyhlaska503", typeof(RozvahaVyhlaska503), Namespace="urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")]
        [System.Xml.Serialization.XmlElementAttribute("SchvalovaniUZ", typeof(SchvalovaniUZ), Namespace="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")]
        [System.Xml.Serialization.XmlElementAttribute("MajetekDisponibilniSoupis", typeof(MajetekDisponibilniSoupis), Namespace="urn:cz:isvs:micr:schemas:SoupisDisponibilnihoMajetku:v1")]
        [System.Xml.Serialization.XmlElementAttribute("ProstredkyPenezniSoupis", typeof(ProstredkyPenezniSoupis), Namespace="urn:cz:isvs:micr:schemas:SoupisPeneznichProstredku:v1")]
        [System.Xml.Serialization.XmlElementAttribute("UcetniZaverkaPriloha", typeof(UcetniZaverkaPriloha), Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
        [System.Xml.Serialization.XmlElementAttribute("UcetniZaverkaPrilohaVyhlaska503", typeof(UcetniZaverkaPrilohaVyhlaska503), Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
        [System.Xml.Serialization.XmlElementAttribute("UpominkaZaznamUcetni", typeof(UpominkaZaznamUcetni), Namespace="urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazZiskuAztrat", typeof(VykazZiskuAztrat), Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztrat:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazZiskuAztratVyhlaska503", typeof(VykazZiskuAztratVyhlaska503), Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazZAM104", typeof(VykazZAM104), Namespace="urn:cz:isvs:micr:schemas:ZAM_1_04:v1")]
        [System.Xml.Serialization.XmlElementAttribute("Informace", typeof(InformaceType))]
        [System.Xml.Serialization.XmlElementAttribute("Pozadavek", typeof(PozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamUJDKCS", typeof(SeznamUJDKCS), Namespace="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")]
        public object Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public class VykazFin112SF {

        private VykazHlavickaType vykazHlavickaField;

        private VykazFin112SFVykazRadek[] prijmyRozpoctoveField;

        private VykazFin112SFVykazRadek1[] vydajeRozpoctoveField;

        private VykazFin112SFVykazRadek2[] rekapitulacePrijmyVydajeField;

        private VykazFin112SFUctyBankovniStavyAObraty uctyBankovniStavyAObratyField;

        private TransferyPujckyPoskytnuteTypeVykazRadek[] transferyPujckyPoskytnuteField;
        
        /// <remarks/>
        public VykazHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin112SFVykazRadek[] PrijmyRozpoctove {
            get {
                return this.prijmyRozpoctoveField;
            }
            set {
                this.prijmyRozpoctoveField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin112SFVykazRadek1[] VydajeRozpoctove {
            get {
                return this.vydajeRozpoctoveField;
            }
            set {
                this.vydajeRozpoctoveField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin112SFVykazRadek2[] RekapitulacePrijmyVydaje {
            get {
                return this.rekapitulacePrijmyVydajeField;
            }
            set {
                this.rekapitulacePrijmyVydajeField = value;
            }
        }
        
        /// <remarks/>
        public VykazFin112SFUctyBankovniStavyAObraty UctyBankovniStavyAObraty {
            get {
                return this.uctyBankovniStavyAObratyField;
            }
            set {
                this.uctyBankovniStavyAObratyField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public TransferyPujckyPoskytnuteTypeVykazRadek[] TransferyPujckyPoskytnute {
            get {
                return this.transferyPujckyPoskytnuteField;
            }
            set {
                this.transferyPujckyPoskytnuteField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public class VykazFin112SFVykazRadek {
        
        private ParagrafRozpoctovaSkladbaType paragrafField;
        
        private PolozkaRozpoctovaSkladbaType polozkaField;
        
        private FinancovaniNastrojType nastrojField;
        
        private FinancovaniZdrojType jednotkaProstorovaField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType rozpocetPoZmenachField;
        
        private FinancniCastkaType vysledekField;

        /// <remarks/>
        public ParagrafRozpoctovaSkladbaType Paragraf {
            get {
                return this.paragrafField;
            }
            set {
                this.paragrafField = value;
            }
        }
        
        /// <remarks/>
        public PolozkaRozpoctovaSkladbaType Polozka {
            get {
                return this.polozkaField;
            }
            set {
                this.polozkaField = value;
            }
        }
        
        /// <remarks/>
        public FinancovaniNastrojType Nastroj {
            get {
                return this.nastrojField;
            }
            set {
                this.nastrojField = value;
            }
        }
        
        /// <remarks/>
        public FinancovaniZdrojType JednotkaProstorova {
            get {
                return this.jednotkaProstorovaField;
            }
            set {
                this.jednotkaProstorovaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetSchvaleny {
            get {
                return this.rozpocetSchvalenyField;
            }
            set {
                this.rozpocetSchvalenyField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetPoZmenach {
            get {
                return this.rozpocetPoZmenachField;
            }
            set {
                this.rozpocetPoZmenachField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Vysledek {
            get {
                return this.vysledekField;
            }
            set {
                this.vysledekField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public class VykazFin112SFVykazRadek1 {
        
        private ParagrafRozpoctovaSkladbaType paragrafField;
        
        private PolozkaRozpoctovaSkladbaType polozkaField;
        
        private FinancovaniNastrojType nastrojField;
        
        private FinancovaniZdrojType jednotkaProstorovaField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType rozpocetPoZmenachField;
        
        private FinancniCastkaType vysledekField;

        /// <remarks/>
        public ParagrafRozpoctovaSkladbaType Paragraf {
            get {
                return this.paragrafField;
            }
            set {
                this.paragrafField = value;
            }
        }
        
        /// <remarks/>
        public PolozkaRozpoctovaSkladbaType Polozka {
            get {
                return this.polozkaField;
            }
            set {
                this.polozkaField = value;
            }
        }
        
        /// <remarks/>
        public FinancovaniNastrojType Nastroj {
            get {
                return this.nastrojField;
            }
            set {
                this.nastrojField = value;
            }
        }
        
        /// <remarks/>
        public FinancovaniZdrojType JednotkaProstorova {
            get {
                return this.jednotkaProstorovaField;
            }
            set {
                this.jednotkaProstorovaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetSchvaleny {
            get {
                return this.rozpocetSchvalenyField;
            }
            set {
                this.rozpocetSchvalenyField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetPoZmenach {
            get {
                return this.rozpocetPoZmenachField;
            }
            set {
                this.rozpocetPoZmenachField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Vysledek {
            get {
                return this.vysledekField;
            }
            set {
                this.vysledekField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public class VykazFin112SFVykazRadek2 {
        
        private nazevType nazevField;
        
        private radekCisloCastIIIType1 radekCisloField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType rozpocetPoZmenachField;
        
        private FinancniCastkaType vysledekField;

        /// <remarks/>
        public nazevType Nazev {
            get {
                return this.nazevField;
            }
            set {
                this.nazevField = value;
            }
        }
        
        /// <remarks/>
        public radekCisloCastIIIType1 RadekCislo {
            get {
                return this.radekCisloField;
            }
            set {
                this.radekCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetSchvaleny {
            get {
                return this.rozpocetSchvalenyField;
            }
            set {
                this.rozpocetSchvalenyField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType RozpocetPoZmenach {
            get {
                return this.rozpocetPoZmenachField;
            }
            set {
                this.rozpocetPoZmenachField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Vysledek {
            get {
                return this.vysledekField;
            }
            set {
                this.vysledekField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public class VykazFin112SFUctyBankovniStavyAObraty {
        
        private VykazFin112SFUctyBankovniStavyAObratyVykazRadek vykazRadekField;
        
        /// <remarks/>
        public VykazFin112SFUctyBankovniStavyAObratyVykazRadek VykazRadek {
            get {
                return this.vykazRadekField;
            }
            set {
                this.vykazRadekField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public class VykazFin112SFUctyBankovniStavyAObratyVykazRadek {
        
        private nazevType ucetNazevField;
        
        private radekCisloCastIVType radekCisloField;
        
        private FinancniCastkaType stavPocatecniField;
        
        private FinancniCastkaType stavKonecObdobiField;
        
        private FinancniCastkaType zmenaStavuField;

        /// <remarks/>
        public nazevType UcetNazev {
            get {
                return this.ucetNazevField;
            }
            set {
                this.ucetNazevField = value;
            }
        }
        
        /// <remarks/>
        public radekCisloCastIVType RadekCislo {
            get {
                return this.radekCisloField;
            }
            set {
                this.radekCisloField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType StavPocatecni {
            get {
                return this.stavPocatecniField;
            }
            set {
                this.stavPocatecniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType StavKonecObdobi {
            get {
                return this.stavKonecObdobiField;
            }
            set {
                this.stavKonecObdobiField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType ZmenaStavu {
            get {
                return this.zmenaStavuField;
            }
            set {
                this.zmenaStavuField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public class TransferyPujckyPoskytnuteTypeVykazRadek {
        
        private znakUcelovyType znakUcelovyField;
        
        private NutsKodVycetType jednotkaUzemniKodField;
        
        private PolozkaRozpoctovaSkladbaType polozkaField;
        
        private FinancniCastkaType vysledekField;
        
        /// <remarks/>
        public znakUcelovyType ZnakUcelovy {
            get {
                return this.znakUcelovyField;
            }
            set {
                this.znakUcelovyField = value;
            }
        }
        
        /// <remarks/>
        public NutsKodVycetType JednotkaUzemniKod {
            get {
                return this.jednotkaUzemniKodField;
            }
            set {
                this.jednotkaUzemniKodField = value;
            }
        }
        
        /// <remarks/>
        public PolozkaRozpoctovaSkladbaType Polozka {
            get {
                return this.polozkaField;
            }
            set {
                this.polozkaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Vysledek {
            get {
                return this.vysledekField;
            }
            set {
                this.vysledekField = value;
            }
        }
    }
}
