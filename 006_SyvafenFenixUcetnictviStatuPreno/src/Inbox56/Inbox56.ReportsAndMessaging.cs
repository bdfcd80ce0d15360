namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {
    using System.Diagnostics;
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    public class UcetniZaverkaPrilohaVyhlaska503CastE {
        
        private polozkaETypeRadek[] polozkaE1Field;
        
        private polozkaETypeRadek[] polozkaE2Field;
        
        private polozkaETypeRadek[] polozkaE3Field;
        
        private polozkaETypeRadek[] polozkaE4Field;
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public polozkaETypeRadek[] PolozkaE1 {
            get {
                return this.polozkaE1Field;
            }
            set {
                this.polozkaE1Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public polozkaETypeRadek[] PolozkaE2 {
            get {
                return this.polozkaE2Field;
            }
            set {
                this.polozkaE2Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public polozkaETypeRadek[] PolozkaE3 {
            get {
                return this.polozkaE3Field;
            }
            set {
                this.polozkaE3Field = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public polozkaETypeRadek[] PolozkaE4 {
            get {
                return this.polozkaE4Field;
            }
            set {
                this.polozkaE4Field = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
    public class polozkaETypeRadek {
        
        private DokumentObsahType1 komentarField;
        
        private TextType polozkaSouvisejiciField;
        
        public DokumentObsahType1 Komentar {
            get {
                return this.komentarField;
            }
            set {
                this.komentarField = value;
            }
        }
        
        public TextType PolozkaSouvisejici {
            get {
                return this.polozkaSouvisejiciField;
            }
            set {
                this.polozkaSouvisejiciField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1")]
    public class UpominkaZaznamUcetni {
        
        private SubjektICOType subjektICOField;
        
        private UpominkaTypType upominkaTypField;
        
        private DruhReportuType vykazTypField;
        
        private DatumVykazType datumVykazField;
        
        private DatumXMLOmezenyRozsahType datumOdeslaniZmeskanyField;
        
        private DatumXMLOmezenyRozsahType datumOdeslaniNovyField;
        
        private DatumXMLOmezenyRozsahType datumOdeslaniUpominkyField;
        
        private TextType popisField;
        
        public SubjektICOType SubjektICO {
            get {
                return this.subjektICOField;
            }
            set {
                this.subjektICOField = value;
            }
        }
        
        public UpominkaTypType UpominkaTyp {
            get {
                return this.upominkaTypField;
            }
            set {
                this.upominkaTypField = value;
            }
        }
        
        public DruhReportuType VykazTyp {
            get {
                return this.vykazTypField;
            }
            set {
                this.vykazTypField = value;
            }
        }
        
        public DatumVykazType DatumVykaz {
            get {
                return this.datumVykazField;
            }
            set {
                this.datumVykazField = value;
            }
        }
        
        public DatumXMLOmezenyRozsahType DatumOdeslaniZmeskany {
            get {
                return this.datumOdeslaniZmeskanyField;
            }
            set {
                this.datumOdeslaniZmeskanyField = value;
            }
        }
        
        public DatumXMLOmezenyRozsahType DatumOdeslaniNovy {
            get {
                return this.datumOdeslaniNovyField;
            }
            set {
                this.datumOdeslaniNovyField = value;
            }
        }
        
        public DatumXMLOmezenyRozsahType DatumOdeslaniUpominky {
            get {
                return this.datumOdeslaniUpominkyField;
            }
            set {
                this.datumOdeslaniUpominkyField = value;
            }
        }
        
        public TextType Popis {
            get {
                return this.popisField;
            }
            set {
                this.popisField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztrat:v1")]
    public class VykazZiskuAztrat {
        
        private VykazUcetniHlavickaType vykazHlavickaField;
        
        private RadekType[] nakladyField;
        
        private RadekType[] vynosyField;
        
        private RadekType[] vysledekHospodareniField;
        
        public VykazUcetniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public RadekType[] Naklady {
            get {
                return this.nakladyField;
            }
            set {
                this.nakladyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public RadekType[] Vynosy {
            get {
                return this.vynosyField;
            }
            set {
                this.vynosyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public RadekType[] VysledekHospodareni {
            get {
                return this.vysledekHospodareniField;
            }
            set {
                this.vysledekHospodareniField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")]
    public class VykazZiskuAztratVyhlaska503 {
        
        private VykazUcetniHlavickaType vykazHlavickaField;
        
        private RadekType1[] ucetTechnickyField;
        
        private RadekType1[] ucetNetechnickyField;
        
        public VykazUcetniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public RadekType1[] UcetTechnicky {
            get {
                return this.ucetTechnickyField;
            }
            set {
                this.ucetTechnickyField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public RadekType1[] UcetNetechnicky {
            get {
                return this.ucetNetechnickyField;
            }
            set {
                this.ucetNetechnickyField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:VysvetleniSkutecnosti:v1")]
    public class VykazVysvetleniSkutecnosti {
        
        private VykazUcetStatniZaverecnyHlavickaType vykazHlavickaField;
        
        private RadekType3[] castIField;
        
        private RadekType3[] castIIField;
        
        private CastIIIType castIIIField;
        
        public VykazUcetStatniZaverecnyHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public RadekType3[] CastI {
            get {
                return this.castIField;
            }
            set {
                this.castIField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public RadekType3[] CastII {
            get {
                return this.castIIField;
            }
            set {
                this.castIIField = value;
            }
        }
        
        public CastIIIType CastIII {
            get {
                return this.castIIIField;
            }
            set {
                this.castIIIField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:ZAM_1_04:v1")]
    public class VykazZAM104 {
        
        private VykazHlavickaType vykazHlavickaField;
        
        private VykazRadekType organStatniSpravyUstredniField;
        
        private VykazRadekType organStatniSpravyUstredniZamestnanciPomerPracovniField;
        
        private VykazRadekType organStatniSpravyUstredniPrislusniciVojaciField;
        
        private VykazRadekType organStatniSpravyUstredniUredniciStatniField;
        
        private VykazRadekType organStatniSpravyUstredniOdmenovaniOdvozeneField;
        
        private VykazRadekType oSSJednotliveStatniSpravaField;
        
        private VykazRadekType oSSJednotliveStatniSpravaZamestnanciPomerPracovniField;
        
        private VykazRadekType oSSJednotliveStatniSpravaPrislusniciVojaciField;
        
        private VykazRadekType oSSJednotliveStatniSpravaUredniciStatniField;
        
        private VykazRadekType oSSJednotliveStatniSpravaOdmenovaniOdvozeneField;
        
        private VykazRadekType sOBCPOField;
        
        private VykazRadekType sOBCPOZamestnanciPomerPracovniField;
        
        private VykazRadekType sOBCPOPrislusniciVojaciField;
        
        private VykazRadekType sOBCPOUredniciStatniField;
        
        private VykazRadekType sOBCPOOdmenovaniOdvozeneField;
        
        private VykazRadekType oSSOstatniField;
        
        private VykazRadekType oSSOstatniZamestnanciPomerPracovniField;
        
        private VykazRadekType oSSOstatniPrislusniciVojaciField;
        
        private VykazRadekType oSSOstatniUredniciStatniField;
        
        private VykazRadekType oSSOstatniOdmenovaniOdvozeneField;
        
        private VykazRadekType organizacePrispevkoveStatniField;
        
        private VykazRadekType organizacePrispevkoveStatniPomerPracovniField;
        
        private VykazRadekType organizacePrispevkoveStatniUredniciStatniField;
        
        public VykazHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        public VykazRadekType OrganStatniSpravyUstredni {
            get {
                return this.organStatniSpravyUstredniField;
            }
            set {
                this.organStatniSpravyUstredniField = value;
            }
        }
        
        public VykazRadekType OrganStatniSpravyUstredniZamestnanciPomerPracovni {
            get {
                return this.organStatniSpravyUstredniZamestnanciPomerPracovniField;
            }
            set {
                this.organStatniSpravyUstredniZamestnanciPomerPracovniField = value;
            }
        }
        
        public VykazRadekType OrganStatniSpravyUstredniPrislusniciVojaci {
            get {
                return this.organStatniSpravyUstredniPrislusniciVojaciField;
            }
            set {
                this.organStatniSpravyUstredniPrislusniciVojaciField = value;
            }
        }
        
        public VykazRadekType OrganStatniSpravyUstredniUredniciStatni {
            get {
                return this.organStatniSpravyUstredniUredniciStatniField;
            }
            set {
                this.organStatniSpravyUstredniUredniciStatniField = value;
            }
        }
        
        public VykazRadekType OrganStatniSpravyUstredniOdmenovaniOdvozene {
            get {
                return this.organStatniSpravyUstredniOdmenovaniOdvozeneField;
            }
            set {
                this.organStatniSpravyUstredniOdmenovaniOdvozeneField = value;
            }
        }
        
        public VykazRadekType OSSJednotliveStatniSprava {
            get {
                return this.oSSJednotliveStatniSpravaField;
            }
            set {
                this.oSSJednotliveStatniSpravaField = value;
            }
        }
        
        public VykazRadekType OSSJednotliveStatniSpravaZamestnanciPomerPracovni {
            get {
                return this.oSSJednotliveStatniSpravaZamestnanciPomerPracovniField;
            }
            set {
                this.oSSJednotliveStatniSpravaZamestnanciPomerPracovniField = value;
            }
        }
        
        public VykazRadekType OSSJednotliveStatniSpravaPrislusniciVojaci {
            get {
                return this.oSSJednotliveStatniSpravaPrislusniciVojaciField;
            }
            set {
                this.oSSJednotliveStatniSpravaPrislusniciVojaciField = value;
            }
        }
        
        public VykazRadekType OSSJednotliveStatniSpravaUredniciStatni {
            get {
                return this.oSSJednotliveStatniSpravaUredniciStatniField;
            }
            set {
                this.oSSJednotliveStatniSpravaUredniciStatniField = value;
            }
        }
        
        public VykazRadekType OSSJednotliveStatniSpravaOdmenovaniOdvozene {
            get {
                return this.oSSJednotliveStatniSpravaOdmenovaniOdvozeneField;
            }
            set {
                this.oSSJednotliveStatniSpravaOdmenovaniOdvozeneField = value;
            }
        }
        
        public VykazRadekType SOBCPO {
            get {
                return this.sOBCPOField;
            }
            set {
                this.sOBCPOField = value;
            }
        }
        
        public VykazRadekType SOBCPOZamestnanciPomerPracovni {
            get {
                return this.sOBCPOZamestnanciPomerPracovniField;
            }
            set {
                this.sOBCPOZamestnanciPomerPracovniField = value;
            }
        }
        
        public VykazRadekType SOBCPOPrislusniciVojaci {
            get {
                return this.sOBCPOPrislusniciVojaciField;
            }
            set {
                this.sOBCPOPrislusniciVojaciField = value;
            }
        }
        
        public VykazRadekType SOBCPOUredniciStatni {
            get {
                return this.sOBCPOUredniciStatniField;
            }
            set {
                this.sOBCPOUredniciStatniField = value;
            }
        }
        
        public VykazRadekType SOBCPOOdmenovaniOdvozene {
            get {
                return this.sOBCPOOdmenovaniOdvozeneField;
            }
            set {
                this.sOBCPOOdmenovaniOdvozeneField = value;
            }
        }
        
        public VykazRadekType OSSOstatni {
            get {
                return this.oSSOstatniField;
            }
            set {
                this.oSSOstatniField = value;
            }
        }
        
        public VykazRadekType OSSOstatniZamestnanciPomerPracovni {
            get {
                return this.oSSOstatniZamestnanciPomerPracovniField;
            }
            set {
                this.oSSOstatniZamestnanciPomerPracovniField = value;
            }
        }
        
        public VykazRadekType OSSOstatniPrislusniciVojaci {
            get {
                return this.oSSOstatniPrislusniciVojaciField;
            }
            set {
                this.oSSOstatniPrislusniciVojaciField = value;
            }
        }
        
        public VykazRadekType OSSOstatniUredniciStatni {
            get {
                return this.oSSOstatniUredniciStatniField;
            }
            set {
                this.oSSOstatniUredniciStatniField = value;
            }
        }
        
        public VykazRadekType OSSOstatniOdmenovaniOdvozene {
            get {
                return this.oSSOstatniOdmenovaniOdvozeneField;
            }
            set {
                this.oSSOstatniOdmenovaniOdvozeneField = value;
            }
        }
        
        public VykazRadekType OrganizacePrispevkoveStatni {
            get {
                return this.organizacePrispevkoveStatniField;
            }
            set {
                this.organizacePrispevkoveStatniField = value;
            }
        }
        
        public VykazRadekType OrganizacePrispevkoveStatniPomerPracovni {
            get {
                return this.organizacePrispevkoveStatniPomerPracovniField;
            }
            set {
                this.organizacePrispevkoveStatniPomerPracovniField = value;
            }
        }
        
        public VykazRadekType OrganizacePrispevkoveStatniUredniciStatni {
            get {
                return this.organizacePrispevkoveStatniUredniciStatniField;
            }
            set {
                this.organizacePrispevkoveStatniUredniciStatniField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")]
    public class SeznamUJDKCS {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private JednotkyUcetniPrehledType jednotkyUcetniPrehledField;
        
        private SpoluvlastnikType[] spoluvlastniciPrehledField;
        
        private DobrovolnySvazekObciClenType[] dobrovolnySvazekObciClenovePrehledField;
        
        public VykazKonsolidacniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        public JednotkyUcetniPrehledType JednotkyUcetniPrehled {
            get {
                return this.jednotkyUcetniPrehledField;
            }
            set {
                this.jednotkyUcetniPrehledField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Spoluvlastnik", IsNullable=false)]
        public SpoluvlastnikType[] SpoluvlastniciPrehled {
            get {
                return this.spoluvlastniciPrehledField;
            }
            set {
                this.spoluvlastniciPrehledField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("DobrovolnySvazekObciClen", IsNullable=false)]
        public DobrovolnySvazekObciClenType[] DobrovolnySvazekObciClenovePrehled {
            get {
                return this.dobrovolnySvazekObciClenovePrehledField;
            }
            set {
                this.dobrovolnySvazekObciClenovePrehledField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public class MessageHeaderType {
        
        private MessageIdType messageIdField;
        
        private DatumCasType dateTimeCreatedField;
        
        private DruhReportuType recordTypeField;
        
        public MessageIdType MessageId {
            get {
                return this.messageIdField;
            }
            set {
                this.messageIdField = value;
            }
        }
        
        public DatumCasType DateTimeCreated {
            get {
                return this.dateTimeCreatedField;
            }
            set {
                this.dateTimeCreatedField = value;
            }
        }
        
        public DruhReportuType RecordType {
            get {
                return this.recordTypeField;
            }
            set {
                this.recordTypeField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class ZpravaChybaType {
        
        private TextType1 chybaIdField;
        
        private TextType1 chybaTextField;
        
        private TextType1 chybaUrlField;
        
        public TextType1 ChybaId {
            get {
                return this.chybaIdField;
            }
            set {
                this.chybaIdField = value;
            }
        }
        
        public TextType1 ChybaText {
            get {
                return this.chybaTextField;
            }
            set {
                this.chybaTextField = value;
            }
        }
        
        public TextType1 ChybaUrl {
            get {
                return this.chybaUrlField;
            }
            set {
                this.chybaUrlField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class ZpravaPozadavekType {
        
        private MessageIdType1 zpravaIdField;
        
        public MessageIdType1 ZpravaId {
            get {
                return this.zpravaIdField;
            }
            set {
                this.zpravaIdField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class ZpravaType {
        
        private MessageIdType1 zpravaIdField;
        
        private MessageIdType1 refIdPrenosuField;
        
        private SubjektICOType icField;
        
        private DatumCasType zpravaDatumVytvoreniField;
        
        private DatumCasType zpravaDatumPublikaceField;
        
        private ZpravaStatusType zpravaStatusField;
        
        private TypDatoveZpravyType typDatoveZpravyField;
        
        private ZpravaNazevType zpravaNazevField;
        
        public MessageIdType1 ZpravaId {
            get {
                return this.zpravaIdField;
            }
            set {
                this.zpravaIdField = value;
            }
        }
        
        public MessageIdType1 RefIdPrenosu {
            get {
                return this.refIdPrenosuField;
            }
            set {
                this.refIdPrenosuField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjektICOType IC {
            get {
                return this.icField;
            }
            set {
                this.icField = value;
            }
        }
        
        public DatumCasType ZpravaDatumVytvoreni {
            get {
                return this.zpravaDatumVytvoreniField;
            }
            set {
                this.zpravaDatumVytvoreniField = value;
            }
        }
        
        public DatumCasType ZpravaDatumPublikace {
            get {
                return this.zpravaDatumPublikaceField;
            }
            set {
                this.zpravaDatumPublikaceField = value;
            }
        }
        
        public ZpravaStatusType ZpravaStatus {
            get {
                return this.zpravaStatusField;
            }
            set {
                this.zpravaStatusField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TypDatoveZpravyType TypDatoveZpravy {
            get {
                return this.typDatoveZpravyField;
            }
            set {
                this.typDatoveZpravyField = value;
            }
        }
        
        public ZpravaNazevType ZpravaNazev {
            get {
                return this.zpravaNazevField;
            }
            set {
                this.zpravaNazevField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class SeznamZpravType {
        
        private ZpravaType[] zpravaField;
        
        private PocetType pocetZpravField;
        
        [System.Xml.Serialization.XmlElementAttribute("Zprava")]
        public ZpravaType[] Zprava {
            get {
                return this.zpravaField;
            }
            set {
                this.zpravaField = value;
            }
        }
        
        public PocetType PocetZprav {
            get {
                return this.pocetZpravField;
            }
            set {
                this.pocetZpravField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class SeznamZpravPozadavekType {
        
        private ZobrazitHromadneZpravyType zobrazitHromadneZpravyField;
        
        private DatumXMLOmezenyRozsahType zpravaDatumVytvoreniOdField;
        
        private DatumXMLOmezenyRozsahType zpravaDatumVytvoreniDoField;
        
        private SubjektICOType icField;
        
        private ZpravaStatusType zpravaStatusField;
        
        private TypDatoveZpravyType[] typDatoveZpravyField;
        
        private MessageIdType1 davkaIdZpracovaniField;
        
        public ZobrazitHromadneZpravyType ZobrazitHromadneZpravy {
            get {
                return this.zobrazitHromadneZpravyField;
            }
            set {
                this.zobrazitHromadneZpravyField = value;
            }
        }
        
        public DatumXMLOmezenyRozsahType ZpravaDatumVytvoreniOd {
            get {
                return this.zpravaDatumVytvoreniOdField;
            }
            set {
                this.zpravaDatumVytvoreniOdField = value;
            }
        }
        
        public DatumXMLOmezenyRozsahType ZpravaDatumVytvoreniDo {
            get {
                return this.zpravaDatumVytvoreniDoField;
            }
            set {
                this.zpravaDatumVytvoreniDoField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public SubjektICOType IC {
            get {
                return this.icField;
            }
            set {
                this.icField = value;
            }
        }
        
        public ZpravaStatusType ZpravaStatus {
            get {
                return this.zpravaStatusField;
            }
            set {
                this.zpravaStatusField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("TypDatoveZpravy", Namespace="urn:cz:mfcr:iissp:schemas:Common:v1")]
        public TypDatoveZpravyType[] TypDatoveZpravy {
            get {
                return this.typDatoveZpravyField;
            }
            set {
                this.typDatoveZpravyField = value;
            }
        }
        
        public MessageIdType1 DavkaIdZpracovani {
            get {
                return this.davkaIdZpracovaniField;
            }
            set {
                this.davkaIdZpracovaniField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
    public class InboxType {
        
        private object itemField;
        
        [System.Xml.Serialization.XmlElementAttribute("SeznamZpravPozadavek", typeof(SeznamZpravPozadavekType))]
        [System.Xml.Serialization.XmlElementAttribute("SeznamZpravVypis", typeof(SeznamZpravType))]
        [System.Xml.Serialization.XmlElementAttribute("ZpravaChyba", typeof(ZpravaChybaType))]
        [System.Xml.Serialization.XmlElementAttribute("ZpravaPozadavek", typeof(ZpravaPozadavekType))]
        public object Item {
            get {
                return this.itemField;
            }
            set {
                this.itemField = value;
            }
        }
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public class DetailZpracovaniType {
        
        private DatumCasType timestampField;
        
        private IdentifikatorType komponentaField;
        
        private ZaznamTypType zaznamTypField;
        
        private TextType zaznamTextField;
        
        public DatumCasType Timestamp {
            get {
                return this.timestampField;
            }
            set {
                this.timestampField = value;
            }
        }
        
        public IdentifikatorType Komponenta {
            get {
                return this.komponentaField;
            }
            set {
                this.komponentaField = value;
            }
        }
        
        public ZaznamTypType ZaznamTyp {
            get {
                return this.zaznamTypField;
            }
            set {
                this.zaznamTypField = value;
            }
        }
        
        public TextType ZaznamText {
            get {
                return this.zaznamTextField;
            }
            set {
                this.zaznamTextField = value;
            }
        }
    }
}
