// Classes of the CSUIS schemas that the business code builds in this version and that stood only
// in another version's folder: the schema versions share them, so each is taken over as that
// version's generated class (the comment names the file).
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {
    using System;
    using System.CodeDom.Compiler;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Xml.Serialization;
    using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

    // From Inbox51/csuis_inbox_v51.cpp.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(TypeName="Cast1RadekType", Namespace="urn:cz:isvs:micr:schemas:PKP:Cast1:v1")]
    public partial class Cast1RadekType1 {
        
        private KodVykazuPKPType kodVykazuField;
        
        private PolozkaPKPType polozkaCisloField;
        
        private FinancniCastkaType obdobiBezneBruttoField;
        
        private FinancniCastkaType obdobiBezneKorekceField;
        
        private FinancniCastkaType obdobiBezneNettoField;
        
        private FinancniCastkaType obdobiMinuleField;
        
        /// <remarks/>
        public KodVykazuPKPType KodVykazu {
            get {
                return this.kodVykazuField;
            }
            set {
                this.kodVykazuField = value;
            }
        }
        
        /// <remarks/>
        public PolozkaPKPType PolozkaCislo {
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
        public FinancniCastkaType ObdobiBezneKorekce {
            get {
                return this.obdobiBezneKorekceField;
            }
            set {
                this.obdobiBezneKorekceField = value;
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
        public FinancniCastkaType ObdobiMinule {
            get {
                return this.obdobiMinuleField;
            }
            set {
                this.obdobiMinuleField = value;
            }
        }
    }

    // From vMon/MessageType.cs
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Cus:v1")]
    public partial class MessageType {
        
        private MessageHeaderType messageHeaderField;
        
        private MessageBodyType messageBodyField;
        
        private MessageFooterType messageFooterField;
        
        private string idField;
        
        public MessageHeaderType MessageHeader {
            get {
                return this.messageHeaderField;
            }
            set {
                this.messageHeaderField = value;
            }
        }
        
        public MessageBodyType MessageBody {
            get {
                return this.messageBodyField;
            }
            set {
                this.messageBodyField = value;
            }
        }
        
        public MessageFooterType MessageFooter {
            get {
                return this.messageFooterField;
            }
            set {
                this.messageFooterField = value;
            }
        }
        
        [System.Xml.Serialization.XmlAttributeAttribute(DataType="ID")]
        public string ID {
            get {
                return this.idField;
            }
            set {
                this.idField = value;
            }
        }
    }

    // From Inbox51/Reference.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PKP:Cast1:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class VykazPKPCast1 {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private NumerickaHodnotaType pocetZamestnancuField;
        
        private IndikatorXmlType zaverkaUcetniKonsolidovanaField;
        
        private Cast1RadekType1[] cast1Field;
        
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
        public NumerickaHodnotaType PocetZamestnancu {
            get {
                return this.pocetZamestnancuField;
            }
            set {
                this.pocetZamestnancuField = value;
            }
        }
        
        /// <remarks/>
        public IndikatorXmlType ZaverkaUcetniKonsolidovana {
            get {
                return this.zaverkaUcetniKonsolidovanaField;
            }
            set {
                this.zaverkaUcetniKonsolidovanaField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast1RadekType1[] Cast1 {
            get {
                return this.cast1Field;
            }
            set {
                this.cast1Field = value;
            }
        }
    }

    // From Inbox51/Reference.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PKP:Cast2:v1")]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public partial class VykazPKPCast2 {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private Cast2RadekType1[] cast2Field;
        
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
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast2RadekType1[] Cast2 {
            get {
                return this.cast2Field;
            }
            set {
                this.cast2Field = value;
            }
        }
    }

    // From Inbox36/Inbox36.PapDetailsAndPKP.cs
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PKP:Cast3:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VykazPKPCast3 {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private Cast3RadekType1[] cast3Field;
        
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
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast3RadekType1[] Cast3 {
            get {
                return this.cast3Field;
            }
            set {
                this.cast3Field = value;
            }
        }
    }

    // From Inbox36/Inbox36.PapDetailsAndPKP.cs
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:PKP:Cast4:v1")]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class VykazPKPCast4 {
        
        private VykazKonsolidacniHlavickaType vykazHlavickaField;
        
        private Cast4RadekType1[] cast4Field;
        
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
        [System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
        public Cast4RadekType1[] Cast4 {
            get {
                return this.cast4Field;
            }
            set {
                this.cast4Field = value;
            }
        }
    }
}
