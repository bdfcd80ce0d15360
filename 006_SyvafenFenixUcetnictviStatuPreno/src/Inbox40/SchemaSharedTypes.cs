// Classes of the CSUIS schemas that the business code builds in this version and that stood only
// in another version's folder: the schema versions share them, so each is taken over as that
// version's generated class (the comment names the file).
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40 {
    using System;
    using System.CodeDom.Compiler;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Xml.Serialization;
    using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;

    // From Inbox50/INBOX_ENVELOPEService.cs
	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:mfcr:iissp:schemas:Messaging:v1")]
 public partial class EnvelopeType {
		
		private EnvelopeHeaderType envelopeHeaderField;
		
		private EnvelopeBodyType envelopeBodyField;
		
		private EnvelopeFooterType envelopeFooterField;
		
		/// <remarks/>
		public EnvelopeHeaderType EnvelopeHeader {
			get {
				return this.envelopeHeaderField;
			}
			set {
				this.envelopeHeaderField = value;
			}
		}
		
		/// <remarks/>
		public EnvelopeBodyType EnvelopeBody {
			get {
				return this.envelopeBodyField;
			}
			set {
				this.envelopeBodyField = value;
			}
		}
		
		/// <remarks/>
		public EnvelopeFooterType EnvelopeFooter {
			get {
				return this.envelopeFooterField;
			}
			set {
				this.envelopeFooterField = value;
			}
		}
	}

    // From csuis_v2/Message.cs
    [Serializable]
    [DesignerCategory("code")]
    [DebuggerStepThrough]
    [XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Cus:v1")]
    [GeneratedCode("System.Xml", "4.8.9032.0")]
    public partial class MessageType
    {
        public MessageHeaderType MessageHeader { get; set; }

        public MessageBodyType MessageBody { get; set; }

        public MessageFooterType MessageFooter { get; set; }

        [XmlAttribute(DataType = "ID")]
        public string ID { get; set; }
    }

    // From csuis_v2/csuis_v2.RozvahaSoupisyAndPriloha.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")]
    public partial class SchvalovaniUZ {
        
        private VykazUcetniHlavickaType vykazHlavickaField;
        
        private SchvalovaniUZVykaz vykazField;
        
        /// <remarks/>
        public VykazUcetniHlavickaType VykazHlavicka {
            get {
                return this.vykazHlavickaField;
            }
            set {
                this.vykazHlavickaField = value;
            }
        }
        
        /// <remarks/>
        public SchvalovaniUZVykaz Vykaz {
            get {
                return this.vykazField;
            }
            set {
                this.vykazField = value;
            }
        }
    }

    // From csuis_v2/csuis_v2.RozvahaSoupisyAndPriloha.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")]
    public partial class SchvalovaniUZVykaz {
        
        private ZaverkaUcetniMimoradnaType zaverkaUcetniMimoradnaField;
        
        private DatumType rozhodnutiDatumField;
        
        private SchvalovaniUZVykazSchvalovatel schvalovatelField;
        
        private RozhodnutiType rozhodnutiField;
        
        private PrilohaSouborType neschvaleniZapisField;
        
        private SchvalovaniUZVykazZaznamyUcetni zaznamyUcetniField;
        
        private SchvalovaniUZVykazJednotkaUcetniVyjadreni jednotkaUcetniVyjadreniField;
        
        /// <remarks/>
        public ZaverkaUcetniMimoradnaType ZaverkaUcetniMimoradna {
            get {
                return this.zaverkaUcetniMimoradnaField;
            }
            set {
                this.zaverkaUcetniMimoradnaField = value;
            }
        }
        
        /// <remarks/>
        public DatumType RozhodnutiDatum {
            get {
                return this.rozhodnutiDatumField;
            }
            set {
                this.rozhodnutiDatumField = value;
            }
        }
        
        /// <remarks/>
        public SchvalovaniUZVykazSchvalovatel Schvalovatel {
            get {
                return this.schvalovatelField;
            }
            set {
                this.schvalovatelField = value;
            }
        }
        
        /// <remarks/>
        public RozhodnutiType Rozhodnuti {
            get {
                return this.rozhodnutiField;
            }
            set {
                this.rozhodnutiField = value;
            }
        }
        
        /// <remarks/>
        public PrilohaSouborType NeschvaleniZapis {
            get {
                return this.neschvaleniZapisField;
            }
            set {
                this.neschvaleniZapisField = value;
            }
        }
        
        /// <remarks/>
        public SchvalovaniUZVykazZaznamyUcetni ZaznamyUcetni {
            get {
                return this.zaznamyUcetniField;
            }
            set {
                this.zaznamyUcetniField = value;
            }
        }
        
        /// <remarks/>
        public SchvalovaniUZVykazJednotkaUcetniVyjadreni JednotkaUcetniVyjadreni {
            get {
                return this.jednotkaUcetniVyjadreniField;
            }
            set {
                this.jednotkaUcetniVyjadreniField = value;
            }
        }
    }

    // From csuis_v2/csuis_v2.RozvahaSoupisyAndPriloha.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")]
    public partial class SchvalovaniUZVykazZaznamyUcetni {
        
        private TextType identifikaceField;
        
        private PrilohaSouborType[] zaznamUcetniField;
        
        /// <remarks/>
        public TextType Identifikace {
            get {
                return this.identifikaceField;
            }
            set {
                this.identifikaceField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("ZaznamUcetni")]
        public PrilohaSouborType[] ZaznamUcetni {
            get {
                return this.zaznamUcetniField;
            }
            set {
                this.zaznamUcetniField = value;
            }
        }
    }

    // From csuis_v2/csuis_v2.RozvahaSoupisyAndPriloha.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")]
    public partial class SchvalovaniUZVykazSchvalovatel {
        
        private SchvalovatelOrganType schvalovatelOrganField;
        
        private SchvalovatelJmenoType[] jmenoField;
        
        /// <remarks/>
        public SchvalovatelOrganType SchvalovatelOrgan {
            get {
                return this.schvalovatelOrganField;
            }
            set {
                this.schvalovatelOrganField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute("Jmeno")]
        public SchvalovatelJmenoType[] Jmeno {
            get {
                return this.jmenoField;
            }
            set {
                this.jmenoField = value;
            }
        }
    }

    // From csuis_v2/csuis_v2.RozvahaSoupisyAndPriloha.cs
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")]
    public partial class SchvalovaniUZVykazJednotkaUcetniVyjadreni {
        
        private TextType popisField;
        
        private PrilohaSouborType dokumentField;
        
        /// <remarks/>
        public TextType Popis {
            get {
                return this.popisField;
            }
            set {
                this.popisField = value;
            }
        }
        
        /// <remarks/>
        public PrilohaSouborType Dokument {
            get {
                return this.dokumentField;
            }
            set {
                this.dokumentField = value;
            }
        }
    }
}
