namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36 {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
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
}
