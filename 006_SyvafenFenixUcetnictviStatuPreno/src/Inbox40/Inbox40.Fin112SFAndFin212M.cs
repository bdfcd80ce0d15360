namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40 {
    /// <remarks/>
    [System.Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Rozvaha:v1")]
    public partial class RadekPasivaType {
        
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
    [System.Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:Rozvaha:v1")]
    public partial class RadekAktivaType {
        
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
    [System.Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CommonTypes:v1")]
    public partial class EmailType : IdentifikatorType {
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:CommonTypes:v1")]
    public partial class FaxTelefonCisloType : IdentifikatorType {
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public partial class MessageBodyType {
        
        private object itemField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("VykazFin112SF", typeof(VykazFin112SF), Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazFin212M", typeof(VykazFin212M), Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazFin104OSS", typeof(VykazFin104OSS), Namespace="urn:cz:isvs:micr:schemas:Fin_REF:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazFinSPO", typeof(VykazFinSPO), Namespace="urn:cz:isvs:micr:schemas:Fin_SPO:v1")]
        [System.Xml.Serialization.XmlElementAttribute("VykazFinSPORIS", typeof(VykazFinSPORIS), Namespace="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")]
        [System.Xml.Serialization.XmlElementAttribute("GarancePoskytnute", typeof(GarancePoskytnute), Namespace="urn:cz:isvs:micr:schemas:GarancePoskytnute:v1")]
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
        [System.Xml.Serialization.XmlElementAttribute("ProjektyPartnerstvi", typeof(ProjektyPartnerstvi), Namespace="urn:cz:isvs:micr:schemas:ProjektyPartnerstvi:v1")]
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
    [System.Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class VykazFin112SF {
        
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
    [System.Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class VykazFin112SFVykazRadek {
        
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
    [System.Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class VykazFin112SFVykazRadek1 {
        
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
    [System.Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class VykazFin112SFVykazRadek2 {
        
        private nazevType3 nazevField;
        
        private radekCisloCastIIIType1 radekCisloField;
        
        private FinancniCastkaType rozpocetSchvalenyField;
        
        private FinancniCastkaType rozpocetPoZmenachField;
        
        private FinancniCastkaType vysledekField;
        
        /// <remarks/>
        public nazevType3 Nazev {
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
    [System.Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class VykazFin112SFUctyBankovniStavyAObraty {
        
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
    [System.Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class VykazFin112SFUctyBankovniStavyAObratyVykazRadek {
        
        private nazevType3 ucetNazevField;
        
        private radekCisloCastIVType1 radekCisloField;
        
        private FinancniCastkaType stavPocatecniField;
        
        private FinancniCastkaType stavKonecObdobiField;
        
        private FinancniCastkaType zmenaStavuField;
        
        /// <remarks/>
        public nazevType3 UcetNazev {
            get {
                return this.ucetNazevField;
            }
            set {
                this.ucetNazevField = value;
            }
        }
        
        /// <remarks/>
        public radekCisloCastIVType1 RadekCislo {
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
    [System.Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="radekCisloCastIVType", Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class radekCisloCastIVType1 : IdentifikatorType {
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class TransferyPujckyPoskytnuteTypeVykazRadek {
        
        private znakUcelovyType1 znakUcelovyField;
        
        private NutsKodVycetType jednotkaUzemniKodField;
        
        private PolozkaRozpoctovaSkladbaType polozkaField;
        
        private FinancniCastkaType vysledekField;
        
        /// <remarks/>
        public znakUcelovyType1 ZnakUcelovy {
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
    
    /// <remarks/>
    [System.Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="znakUcelovyType", Namespace="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
    public partial class znakUcelovyType1 : IdentifikatorType {
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public partial class VykazFin212M {
        
        private VykazHlavickaType vykazHlavickaField;
        
        private VykazFin212MVykazRadek[] prijmyRozpoctoveField;
        
        private VykazFin212MVykazRadek1[] vydajeRozpoctoveField;
        
        private VykazFin212MVykazRadek2[] financovaniField;
        
        private VykazFin212MVykazRadek3[] rekapitulacePrijmyVydajeField;
        
        private VykazFin212MVykazRadek4[] uctyBankovniStavyAObratyField;
        
        private VykazFin212MVykazRadek5[] jednotkyZaznamoveVybraneField;
        
        private VykazFin212MVykazRadek6[] transferyPujckyPrijateField;
        
        private VykazFin212MVykazRadek7[] transferyPujckyPoskytnuteField;
        
        private VykazFin212MVykazRadek8[] prijmyZdrojeZahranicniField;
        
        private VykazFin212MVykazRadek9[] vydajeZdrojeZahranicniField;
        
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
        public VykazFin212MVykazRadek[] PrijmyRozpoctove {
            get {
                return this.prijmyRozpoctoveField;
            }
            set {
                this.prijmyRozpoctoveField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek1[] VydajeRozpoctove {
            get {
                return this.vydajeRozpoctoveField;
            }
            set {
                this.vydajeRozpoctoveField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek2[] Financovani {
            get {
                return this.financovaniField;
            }
            set {
                this.financovaniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek3[] RekapitulacePrijmyVydaje {
            get {
                return this.rekapitulacePrijmyVydajeField;
            }
            set {
                this.rekapitulacePrijmyVydajeField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek4[] UctyBankovniStavyAObraty {
            get {
                return this.uctyBankovniStavyAObratyField;
            }
            set {
                this.uctyBankovniStavyAObratyField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek5[] JednotkyZaznamoveVybrane {
            get {
                return this.jednotkyZaznamoveVybraneField;
            }
            set {
                this.jednotkyZaznamoveVybraneField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek6[] TransferyPujckyPrijate {
            get {
                return this.transferyPujckyPrijateField;
            }
            set {
                this.transferyPujckyPrijateField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek7[] TransferyPujckyPoskytnute {
            get {
                return this.transferyPujckyPoskytnuteField;
            }
            set {
                this.transferyPujckyPoskytnuteField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek8[] PrijmyZdrojeZahranicni {
            get {
                return this.prijmyZdrojeZahranicniField;
            }
            set {
                this.prijmyZdrojeZahranicniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable=false)]
        public VykazFin212MVykazRadek9[] VydajeZdrojeZahranicni {
            get {
                return this.vydajeZdrojeZahranicniField;
            }
            set {
                this.vydajeZdrojeZahranicniField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.Serializable()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
    public partial class VykazFin212MVykazRadek {
        
        private ParagrafRozpoctovaSkladbaType paragrafField;
        
        private PolozkaRozpoctovaSkladbaType polozkaField;
        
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
}
