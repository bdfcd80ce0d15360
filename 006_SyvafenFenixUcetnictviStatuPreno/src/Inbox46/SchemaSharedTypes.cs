// Classes of the CSUIS schemas that the business code builds in this version and that stood only
// in another version's folder: the schema versions share them, so each is taken over as that
// version's generated class (the comment names the file).
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox46 {
    using System;
    using System.CodeDom.Compiler;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Xml.Serialization;
    using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

    // From Inbox51/Reference.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast10:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class VykazPAPDetailP10Radek {
        
        private PolozkaPAPType polozkaCisloField;
        
        private PartnerIdentifikaceType partnerAktivaPasivaField;

        private VerejnaZakazkaCisloEvidencniProfilType verejnaZakazkaCisloEvidencniProfilField;

        private VerejnaZakazkaCisloEvidencniVestnikType1 verejnaZakazkaCisloEvidencniVestnikField;

        private VerejnaZakazkaCisloEvidencniNENType verejnaZakazkaCisloEvidencniNENField;

        private FinancniCastkaType sloupec01Field;
        
        private FinancniCastkaType sloupec02Field;
        
        private FinancniCastkaType sloupec03Field;
        
        private FinancniCastkaType sloupec04Field;
        
        /// <remarks/>
        public PolozkaPAPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public PartnerIdentifikaceType PartnerAktivaPasiva {
            get {
                return this.partnerAktivaPasivaField;
            }
            set {
                this.partnerAktivaPasivaField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public VerejnaZakazkaCisloEvidencniProfilType VerejnaZakazkaCisloEvidencniProfil {
            get {
                return this.verejnaZakazkaCisloEvidencniProfilField;
            }
            set {
                this.verejnaZakazkaCisloEvidencniProfilField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public VerejnaZakazkaCisloEvidencniVestnikType1 VerejnaZakazkaCisloEvidencniVestnik {
            get {
                return this.verejnaZakazkaCisloEvidencniVestnikField;
            }
            set {
                this.verejnaZakazkaCisloEvidencniVestnikField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:micr:schemas:StatementTypes:v1")]
        public VerejnaZakazkaCisloEvidencniNENType VerejnaZakazkaCisloEvidencniNEN {
            get {
                return this.verejnaZakazkaCisloEvidencniNENField;
            }
            set {
                this.verejnaZakazkaCisloEvidencniNENField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec01 {
            get {
                return this.sloupec01Field;
            }
            set {
                this.sloupec01Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec02 {
            get {
                return this.sloupec02Field;
            }
            set {
                this.sloupec02Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec03 {
            get {
                return this.sloupec03Field;
            }
            set {
                this.sloupec03Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec04 {
            get {
                return this.sloupec04Field;
            }
            set {
                this.sloupec04Field = value;
            }
        }
    }

    // From Inbox51/Reference.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast11:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class VykazPAPDetailP11 {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private VykazPAPDetailP11Radek[] radekField;
        
        /// <remarks/>
        public VykazKonsolidacniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Radek")]
        public VykazPAPDetailP11Radek[] Radek {
            get {
                return this.radekField;
            }
            set {
                this.radekField = value;
            }
        }
    }

    // From Inbox51/Reference.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast11:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class VykazPAPDetailP11Radek {
        
        private PolozkaPAPType polozkaCisloField;
        
        private PartnerIdentifikaceType partnerField;
        
        private FinancniCastkaType sloupec05Field;
        
        private FinancniCastkaType sloupec06Field;
        
        /// <remarks/>
        public PolozkaPAPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec05 {
            get {
                return this.sloupec05Field;
            }
            set {
                this.sloupec05Field = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec06 {
            get {
                return this.sloupec06Field;
            }
            set {
                this.sloupec06Field = value;
            }
        }
    }

    // From Inbox51/Reference.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast12:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class VykazPAPDetailP12 {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private VykazPAPDetailP12Radek[] radekField;
        
        /// <remarks/>
        public VykazKonsolidacniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Radek")]
        public VykazPAPDetailP12Radek[] Radek {
            get {
                return this.radekField;
            }
            set {
                this.radekField = value;
            }
        }
    }

    // From Inbox51/Reference.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast12:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class VykazPAPDetailP12Radek {
        
        private PolozkaPAPType polozkaCisloField;
        
        private ZmenaTypType1 zmenaTypField;
        
        private PartnerIdentifikaceType partnerField;
        
        private FinancniCastkaType sloupec07Field;
        
        /// <remarks/>
        public PolozkaPAPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public ZmenaTypType1 ZmenaTyp {
            get {
                return this.zmenaTypField;
            }
            set {
                this.zmenaTypField = value;
            }
        }
        
        /// <remarks/>
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec07 {
            get {
                return this.sloupec07Field;
            }
            set {
                this.sloupec07Field = value;
            }
        }
    }

    // From Inbox51/Reference.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast13:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class VykazPAPDetailP13 {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private VykazPAPDetailP13Radek[] radekField;
        
        /// <remarks/>
        public VykazKonsolidacniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Radek")]
        public VykazPAPDetailP13Radek[] Radek {
            get {
                return this.radekField;
            }
            set {
                this.radekField = value;
            }
        }
    }

    // From Inbox51/Reference.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast13:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class VykazPAPDetailP13Radek {
        
        private PolozkaPAPType polozkaCisloField;
        
        private ZmenaTypType2 zmenaTypField;
        
        private PartnerIdentifikaceType partnerAktivaPasivaField;
        
        private PartnerIdentifikaceType partnerTransakceField;
        
        private FinancniCastkaType sloupec07Field;
        
        /// <remarks/>
        public PolozkaPAPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public ZmenaTypType2 ZmenaTyp {
            get {
                return this.zmenaTypField;
            }
            set {
                this.zmenaTypField = value;
            }
        }
        
        /// <remarks/>
        public PartnerIdentifikaceType PartnerAktivaPasiva {
            get {
                return this.partnerAktivaPasivaField;
            }
            set {
                this.partnerAktivaPasivaField = value;
            }
        }
        
        /// <remarks/>
        public PartnerIdentifikaceType PartnerTransakce {
            get {
                return this.partnerTransakceField;
            }
            set {
                this.partnerTransakceField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType Sloupec07 {
            get {
                return this.sloupec07Field;
            }
            set {
                this.sloupec07Field = value;
            }
        }
    }

    // From Inbox51/Reference.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast14:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class VykazPAPDetailP14 {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private VykazPAPDetailP14Radek[] radekField;
        
        /// <remarks/>
        public VykazKonsolidacniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Radek")]
        public VykazPAPDetailP14Radek[] Radek {
            get {
                return this.radekField;
            }
            set {
                this.radekField = value;
            }
        }
    }

    // From Inbox51/Reference.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast14:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class VykazPAPDetailP14Radek {
        
        private PartnerIdentifikaceType partnerField;
        
        private PodilProcentoType kapitalZakladniPodilField;
        
        private PodilProcentoType kapitalZakladniPodilPoZmeneField;
        
        private FinancniCastkaType kapitalVlastniCelkemField;
        
        private FinancniCastkaType kapitalZakladniField;
        
        private FinancniCastkaType fondyKapitaloveField;
        
        private FinancniCastkaType fondyRezervniNedelitelneOstatniZeZiskuField;
        
        private FinancniCastkaType vysledekHospodareniLetaMinulaField;
        
        private FinancniCastkaType vysledekHospodareniObdobiBezneField;
        
        private FinancniCastkaType cenaPodiluPorizovaciField;
        
        private FinancniCastkaType cenaPodiluProdejniField;
        
        private DatumType datumZmenyMajetkoveUcastiField;
        
        private PodilProcentoType vlivPoZmeneField;
        
        private VlivVycetType vlivField;
        
        /// <remarks/>
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
            }
        }
        
        /// <remarks/>
        public PodilProcentoType KapitalZakladniPodil {
            get {
                return this.kapitalZakladniPodilField;
            }
            set {
                this.kapitalZakladniPodilField = value;
            }
        }
        
        /// <remarks/>
        public PodilProcentoType KapitalZakladniPodilPoZmene {
            get {
                return this.kapitalZakladniPodilPoZmeneField;
            }
            set {
                this.kapitalZakladniPodilPoZmeneField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType KapitalVlastniCelkem {
            get {
                return this.kapitalVlastniCelkemField;
            }
            set {
                this.kapitalVlastniCelkemField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType KapitalZakladni {
            get {
                return this.kapitalZakladniField;
            }
            set {
                this.kapitalZakladniField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType FondyKapitalove {
            get {
                return this.fondyKapitaloveField;
            }
            set {
                this.fondyKapitaloveField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType FondyRezervniNedelitelneOstatniZeZisku {
            get {
                return this.fondyRezervniNedelitelneOstatniZeZiskuField;
            }
            set {
                this.fondyRezervniNedelitelneOstatniZeZiskuField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType VysledekHospodareniLetaMinula {
            get {
                return this.vysledekHospodareniLetaMinulaField;
            }
            set {
                this.vysledekHospodareniLetaMinulaField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType VysledekHospodareniObdobiBezne {
            get {
                return this.vysledekHospodareniObdobiBezneField;
            }
            set {
                this.vysledekHospodareniObdobiBezneField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType CenaPodiluPorizovaci {
            get {
                return this.cenaPodiluPorizovaciField;
            }
            set {
                this.cenaPodiluPorizovaciField = value;
            }
        }
        
        /// <remarks/>
        public FinancniCastkaType CenaPodiluProdejni {
            get {
                return this.cenaPodiluProdejniField;
            }
            set {
                this.cenaPodiluProdejniField = value;
            }
        }
        
        /// <remarks/>
        public DatumType DatumZmenyMajetkoveUcasti {
            get {
                return this.datumZmenyMajetkoveUcastiField;
            }
            set {
                this.datumZmenyMajetkoveUcastiField = value;
            }
        }
        
        /// <remarks/>
        public PodilProcentoType VlivPoZmene {
            get {
                return this.vlivPoZmeneField;
            }
            set {
                this.vlivPoZmeneField = value;
            }
        }
        
        /// <remarks/>
        public VlivVycetType Vliv {
            get {
                return this.vlivField;
            }
            set {
                this.vlivField = value;
            }
        }
    }

    // From Inbox51/Reference.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast15:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class VykazPAPDetailP15 {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private Cast15RadekType[] radekField;
        
        /// <remarks/>
        public VykazKonsolidacniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Radek")]
        public Cast15RadekType[] Radek {
            get {
                return this.radekField;
            }
            set {
                this.radekField = value;
            }
        }
    }

    // From Inbox51/Reference.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast16:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class VykazPAPDetailP16 {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private Cast16RadekType[] radekField;
        
        /// <remarks/>
        public VykazKonsolidacniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Radek")]
        public Cast16RadekType[] Radek {
            get {
                return this.radekField;
            }
            set {
                this.radekField = value;
            }
        }
    }

    // From Inbox36/Inbox36.PapDetailsAndPKP.cs
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast17:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VykazPAPDetailP17 {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private VykazPAPDetailP17Radek[] radekField;
        
        /// <remarks/>
        public VykazKonsolidacniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Radek")]
        public VykazPAPDetailP17Radek[] Radek {
            get {
                return this.radekField;
            }
            set {
                this.radekField = value;
            }
        }
    }

    // From Inbox36/Inbox36.PapDetailsAndPKP.cs
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PAP:Cast17:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VykazPAPDetailP17Radek {
        
        private PolozkaPAPType polozkaCisloField;
        
        private OrganizaceNazevType organizaceNazevField;
        
        private PartnerIdentifikaceType partnerField;
        
        private FinancniCastkaType castkaVysvetlovanaField;
        
        private TextType vysvetleniField;
        
        /// <remarks/>
        public PolozkaPAPType PolozkaCislo {
            get {
                return this.polozkaCisloField;
            }
            set {
                this.polozkaCisloField = value;
            }
        }
        
        /// <remarks/>
        public OrganizaceNazevType OrganizaceNazev {
            get {
                return this.organizaceNazevField;
            }
            set {
                this.organizaceNazevField = value;
            }
        }
        
        /// <remarks/>
        public PartnerIdentifikaceType Partner {
            get {
                return this.partnerField;
            }
            set {
                this.partnerField = value;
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
        public TextType Vysvetleni {
            get {
                return this.vysvetleniField;
            }
            set {
                this.vysvetleniField = value;
            }
        }
    }
}
