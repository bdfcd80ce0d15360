using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.KZR.ISZR.Services;
using Syvafen.KZR.ISZR.Services.Interfaces;

// Schema and proxy types of this ISZR service that the code uses and the repository lacks. Where the same
// schema type stands in another service's proxy (051, 022), its declaration is repeated here; the others
// and the Iszr*Service proxy class are written from their calls.
namespace Syvafen.KZR.ISZR.RuianVyhledejPrvekAdresniMisto
{

    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrOdpovedAifoAbstractType : IszrOdpovedAbstractType
    {
        public MapaAifoType MapaAifo { get; set; }
    }

    public partial class IszrOdpovedAifoIcoAbstractType {
    }

    public partial class IszrOdpovedAifoIcoPrvekAbstractType {
    }

    /// <summary>
    /// Carries both an identifier map and an address list; either is left out of the XML when null.
    /// </summary>
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrOdpovedAifoIdAdrAbstractType : IszrOdpovedAbstractType
    {
        public MapaAifoType MapaAifo { get; set; }

        public SeznamIdAdresType SeznamIdAdres { get; set; }
    }

    public partial class IszrOdpovedIcoAbstractType {
    }

    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrOdpovedIdAdrAbstractType : IszrOdpovedAbstractType
    {
        public SeznamIdAdresType SeznamIdAdres { get; set; }
    }

    /// <summary>
    /// Abstract response shapes in the IszrAbstract namespace; each adds its payload to the common
    /// response base.
    /// </summary>
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrOdpovedPrvekAbstractType : IszrOdpovedAbstractType
    {
        /// <summary>
        /// XmlArrayItem maps each array entry to an OdkazRuian element in the RegTypy namespace;
        /// IsNullable false means null entries are not written as xsi:nil.
        /// </summary>
        [XmlArrayItem("OdkazRuian", Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1", IsNullable = false)]
        public SeznamPrvkuTypeOdkazRuian[] SeznamPrvku { get; set; }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostBsiAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAifoIcoIdAdrAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAifoIcoPrvekAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAifoIcoAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostIcoAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostPrvekAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAifoIdAdrAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostRIdAdrAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostIdAdrAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostRAifoIcoAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostRAifoAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAifoAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RuianCtiPrvekAdresniMisto2Type))]
    public abstract partial class IszrZadostAbstractType : IszrZadostAsyncAbstractType {
        
        private AutorizaceType autorizaceInfoField;
        
        public AutorizaceType AutorizaceInfo {
            get {
                return this.autorizaceInfoField;
            }
            set {
                this.autorizaceInfoField = value;
            }
        }
    }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public abstract partial class IszrZadostAifoAbstractType : IszrZadostAbstractType {
    
    /// <summary>
    /// Same MapaAifo mapping as the R variant, but with no registered subclass.
    /// </summary>
    private MapaAifoType mapaAifoField;
    
    /// <remarks/>
    public MapaAifoType MapaAifo {
      get {
        return this.mapaAifoField;
      }
      set {
        this.mapaAifoField = value;
      }
    }
  }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostAifoAsyncAbstractType : IszrZadostAsyncAbstractType {
        
        private MapaAifoType mapaAifoField;
        
        public MapaAifoType MapaAifo {
            get {
                return this.mapaAifoField;
            }
            set {
                this.mapaAifoField = value;
            }
        }
    }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public abstract partial class IszrZadostAifoIcoAbstractType : IszrZadostAbstractType {
    
    /// <summary>
    /// Request types of this family carry MapaAifo together with SeznamIco. A null MapaAifo is left
    /// out of the XML instead of being written as nil.
    /// </summary>
    private MapaAifoType mapaAifoField;
    
    /// <summary>
    /// Serialized as a SeznamIco wrapper with one Ico child per entry, in the RegTypy namespace
    /// rather than IszrAbstract. A null array omits the wrapper, and an empty array writes an empty
    /// wrapper. Null entries produce no nil element because IsNullable is false.
    /// </summary>
    private SeznamIcoTypeIco[] seznamIcoField;
    
    /// <remarks/>
    public MapaAifoType MapaAifo {
      get {
        return this.mapaAifoField;
      }
      set {
        this.mapaAifoField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlArrayItemAttribute("Ico", Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1", IsNullable=false)]
    public SeznamIcoTypeIco[] SeznamIco {
      get {
        return this.seznamIcoField;
      }
      set {
        this.seznamIcoField = value;
      }
    }
  }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostAifoIcoAsyncAbstractType : IszrZadostAsyncAbstractType {
        
        private MapaAifoType mapaAifoField;
        
        private SeznamIcoTypeIco[] seznamIcoField;
        
        public MapaAifoType MapaAifo {
            get {
                return this.mapaAifoField;
            }
            set {
                this.mapaAifoField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Ico", Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1", IsNullable=false)]
        public SeznamIcoTypeIco[] SeznamIco {
            get {
                return this.seznamIcoField;
            }
            set {
                this.seznamIcoField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostAifoIcoPrvekAbstractType : IszrZadostAbstractType {
        
        private MapaAifoType mapaAifoField;
        
        private SeznamIcoTypeIco[] seznamIcoField;
        
        private SeznamPrvkuTypeOdkazRuian[] seznamPrvkuField;
        
        public MapaAifoType MapaAifo {
            get {
                return this.mapaAifoField;
            }
            set {
                this.mapaAifoField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Ico", Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1", IsNullable=false)]
        public SeznamIcoTypeIco[] SeznamIco {
            get {
                return this.seznamIcoField;
            }
            set {
                this.seznamIcoField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("OdkazRuian", Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1", IsNullable=false)]
        public SeznamPrvkuTypeOdkazRuian[] SeznamPrvku {
            get {
                return this.seznamPrvkuField;
            }
            set {
                this.seznamPrvkuField = value;
            }
        }
    }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public abstract partial class IszrZadostAifoIdAdrAbstractType : IszrZadostAbstractType {
    
    /// <summary>
    /// Base of IszrReklamujUdajeRobType, so the complaint request inherits both MapaAifo and
    /// SeznamIdAdres.
    /// </summary>
    private MapaAifoType mapaAifoField;
    
    /// <summary>
    /// A single SeznamIdAdres element, not a wrapped array like SeznamIco. Null leaves it out.
    /// </summary>
    private SeznamIdAdresType seznamIdAdresField;
    
    /// <remarks/>
    public MapaAifoType MapaAifo {
      get {
        return this.mapaAifoField;
      }
      set {
        this.mapaAifoField = value;
      }
    }
    
    /// <remarks/>
    public SeznamIdAdresType SeznamIdAdres {
      get {
        return this.seznamIdAdresField;
      }
      set {
        this.seznamIdAdresField = value;
      }
    }
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public abstract partial class IszrZadostIcoAbstractType : IszrZadostAbstractType {
    
    /// <summary>
    /// Same Ico layout as IszrZadostAifoIcoAbstractType, but without MapaAifo. Keep the two
    /// XmlArrayItem mappings identical so both request families emit Ico the same way.
    /// </summary>
    private SeznamIcoTypeIco[] seznamIcoField;
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlArrayItemAttribute("Ico", Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1", IsNullable=false)]
    public SeznamIcoTypeIco[] SeznamIco {
      get {
        return this.seznamIcoField;
      }
      set {
        this.seznamIcoField = value;
      }
    }
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public abstract partial class IszrZadostIdAdrAbstractType : IszrZadostAbstractType {
    
    /// <summary>
    /// Same single-field shape as IszrZadostRIdAdrAbstractType. See the note on renaming there.
    /// </summary>
    private SeznamIdAdresType seznamIdAdresField;
    
    /// <remarks/>
    public SeznamIdAdresType SeznamIdAdres {
      get {
        return this.seznamIdAdresField;
      }
      set {
        this.seznamIdAdresField = value;
      }
    }
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public abstract partial class IszrZadostPrvekAbstractType : IszrZadostAbstractType {
    
    /// <summary>
    /// Each entry becomes an OdkazRuian element inside a SeznamPrvku wrapper, also in the RegTypy
    /// namespace. A null array omits the wrapper.
    /// </summary>
    private SeznamPrvkuTypeOdkazRuian[] seznamPrvkuField;
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlArrayItemAttribute("OdkazRuian", Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1", IsNullable=false)]
    public SeznamPrvkuTypeOdkazRuian[] SeznamPrvku {
      get {
        return this.seznamPrvkuField;
      }
      set {
        this.seznamPrvkuField = value;
      }
    }
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(RobCtiAifoType))]
  public abstract partial class IszrZadostRAifoAbstractType : IszrZadostAbstractType {
    
    /// <summary>
    /// The XmlInclude above registers RobCtiAifoType. Without it, the serializer rejects that
    /// subclass when it is reached through this base type.
    /// </summary>
    private MapaAifoType mapaAifoField;
    
    /// <remarks/>
    public MapaAifoType MapaAifo {
      get {
        return this.mapaAifoField;
      }
      set {
        this.mapaAifoField = value;
      }
    }
  }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostRAifoAsyncAbstractType : IszrZadostAsyncAbstractType {
        
        private MapaAifoType mapaAifoField;
        
        public MapaAifoType MapaAifo {
            get {
                return this.mapaAifoField;
            }
            set {
                this.mapaAifoField = value;
            }
        }
    }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public abstract partial class IszrZadostRIdAdrAbstractType : IszrZadostAbstractType {
    
    /// <summary>
    /// The shape matches IszrZadostIdAdrAbstractType, and only the type name differs. The XML type
    /// name is taken from the class name, so renaming either class changes its xsi:type.
    /// </summary>
    private SeznamIdAdresType seznamIdAdresField;
    
    /// <remarks/>
    public SeznamIdAdresType SeznamIdAdres {
      get {
        return this.seznamIdAdresField;
      }
      set {
        this.seznamIdAdresField = value;
      }
    }
  }

    public partial class RuianVyhledejPrvekAdresniMistoResponseType {
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRuianVyhledejPrvekAdresniMisto:v1")]
    public partial class RuianVyhledejPrvekAdresniMistoType : IszrZadostAbstractType {
        
        private RuianVyhledejPrvekAdresniMistoTypeZadost zadostField;
        
        /// <remarks/>
        public RuianVyhledejPrvekAdresniMistoTypeZadost Zadost {
            get {
                return this.zadostField;
            }
            set {
                this.zadostField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class SeznamIcoTypeIco
    {

        private bool stavOvereniIcoField;

        private bool stavOvereniIcoFieldSpecified;

        private int valueField;

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public bool stavOvereniIco
        {
            get
            {
                return this.stavOvereniIcoField;
            }
            set
            {
                this.stavOvereniIcoField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stavOvereniIcoSpecified
        {
            get
            {
                return this.stavOvereniIcoFieldSpecified;
            }
            set
            {
                this.stavOvereniIcoFieldSpecified = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlTextAttribute()]
        public int Value
        {
            get
            {
                return this.valueField;
            }
            set
            {
                this.valueField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class SeznamIdAdresTypeAdresniLokalita
    {

        private StavOvereniPrvkuRuianType stavOvereniPrvkuField;

        private bool stavOvereniPrvkuFieldSpecified;

        private TypAdresniLokalityType typPrvkuField;

        private int valueField;

        public SeznamIdAdresTypeAdresniLokalita()
        {
            this.typPrvkuField = TypAdresniLokalityType.OB;
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public StavOvereniPrvkuRuianType stavOvereniPrvku
        {
            get
            {
                return this.stavOvereniPrvkuField;
            }
            set
            {
                this.stavOvereniPrvkuField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stavOvereniPrvkuSpecified
        {
            get
            {
                return this.stavOvereniPrvkuFieldSpecified;
            }
            set
            {
                this.stavOvereniPrvkuFieldSpecified = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        [DefaultValueAttribute(TypAdresniLokalityType.OB)]
        public TypAdresniLokalityType typPrvku
        {
            get
            {
                return this.typPrvkuField;
            }
            set
            {
                this.typPrvkuField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlTextAttribute()]
        public int Value
        {
            get
            {
                return this.valueField;
            }
            set
            {
                this.valueField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class SeznamIdAdresTypeAdresniMisto
    {

        private StavOvereniPrvkuRuianType stavOvereniPrvkuField;

        private bool stavOvereniPrvkuFieldSpecified;

        private int valueField;

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public StavOvereniPrvkuRuianType stavOvereniPrvku
        {
            get
            {
                return this.stavOvereniPrvkuField;
            }
            set
            {
                this.stavOvereniPrvkuField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stavOvereniPrvkuSpecified
        {
            get
            {
                return this.stavOvereniPrvkuFieldSpecified;
            }
            set
            {
                this.stavOvereniPrvkuFieldSpecified = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlTextAttribute()]
        public int Value
        {
            get
            {
                return this.valueField;
            }
            set
            {
                this.valueField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class SeznamPrvkuTypeOdkazRuian : IdentifikatorRuianType
    {

        private StavOvereniPrvkuRuianType stavOvereniPrvkuField;

        private bool stavOvereniPrvkuFieldSpecified;

        /// <remarks/>
        [System.Xml.Serialization.XmlAttributeAttribute()]
        public StavOvereniPrvkuRuianType stavOvereniPrvku
        {
            get
            {
                return this.stavOvereniPrvkuField;
            }
            set
            {
                this.stavOvereniPrvkuField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stavOvereniPrvkuSpecified
        {
            get
            {
                return this.stavOvereniPrvkuFieldSpecified;
            }
            set
            {
                this.stavOvereniPrvkuFieldSpecified = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ruian:schemas:StavebniObjekt:v2")]
    public partial class StavebniObjektType {
        
        private int kodField;

        private bool kodFieldSpecified;

        private bool nespravnyField;

        private bool nespravnyFieldSpecified;

        private int[] cislaDomovniField;

        private ParcelaType identifikacniParcelaField;

        private int typStavebnihoObjektuKodField;

        private bool typStavebnihoObjektuKodFieldSpecified;

        private CastObceType castObceField;

        private MomcType momcField;
        
        /// <remarks/>
        public int Kod {
            get {
                return this.kodField;
            }
            set {
                this.kodField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool KodSpecified {
            get {
                return this.kodFieldSpecified;
            }
            set {
                this.kodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public bool Nespravny {
            get {
                return this.nespravnyField;
            }
            set {
                this.nespravnyField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool NespravnySpecified {
            get {
                return this.nespravnyFieldSpecified;
            }
            set {
                this.nespravnyFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("CisloDomovni", Namespace="urn:cz:isvs:ruian:schemas:CommonTypy:v1", IsNullable=false)]
        public int[] CislaDomovni {
            get {
                return this.cislaDomovniField;
            }
            set {
                this.cislaDomovniField = value;
            }
        }
        
        /// <remarks/>
        public ParcelaType IdentifikacniParcela {
            get {
                return this.identifikacniParcelaField;
            }
            set {
                this.identifikacniParcelaField = value;
            }
        }
        
        /// <remarks/>
        public int TypStavebnihoObjektuKod {
            get {
                return this.typStavebnihoObjektuKodField;
            }
            set {
                this.typStavebnihoObjektuKodField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TypStavebnihoObjektuKodSpecified {
            get {
                return this.typStavebnihoObjektuKodFieldSpecified;
            }
            set {
                this.typStavebnihoObjektuKodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public CastObceType CastObce {
            get {
                return this.castObceField;
            }
            set {
                this.castObceField = value;
            }
        }
        
        /// <remarks/>
        public MomcType Momc {
            get {
                return this.momcField;
            }
            set {
                this.momcField = value;
            }
        }
    }

    /// <remarks/>
    [Serializable()]
    [GeneratedCode("System.Xml", "4.0.30319.233")]
    [XmlType(AnonymousType=true, Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum SystemTypeRegistr {
        
        /// <remarks/>
        ISZR,
        
        /// <remarks/>
        RPP,
        
        /// <remarks/>
        ROB,
        
        /// <remarks/>
        ROS,
        
        /// <remarks/>
        RUIAN,
        
        /// <remarks/>
        ORG,
    }

    public partial class UlicePolozkyBaseType {
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "4.0.30319.233")]
    [Serializable()]
    [XmlType(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum VysledekKodType {
        
        /// <remarks/>
        OK,
        
        /// <remarks/>
        CHYBA,
        
        /// <remarks/>
        VAROVANI,
    }

    /// <remarks/>
    [GeneratedCode("System.Xml", "4.0.30319.233")]
    [Serializable()]
    [XmlType(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum VysledekSubKodType {
        
        /// <remarks/>
        [XmlEnum("PREKROCEN CAS")]
        PREKROCENCAS,
        
        /// <remarks/>
        [XmlEnum("PREKROCEN SEZNAM")]
        PREKROCENSEZNAM,
        
        /// <remarks/>
        [XmlEnum("NENI OPRAVNENI EGON")]
        NENIOPRAVNENIEGON,
        
        /// <remarks/>
        [XmlEnum("NENI OPRAVNENI")]
        NENIOPRAVNENI,
        
        /// <remarks/>
        [XmlEnum("AIFO NEEXISTUJE")]
        AIFONEEXISTUJE,
        
        /// <remarks/>
        [XmlEnum("AIFO ZRUSENO")]
        AIFOZRUSENO,
        
        /// <remarks/>
        [XmlEnum("ZIFO ZRUSENO")]
        ZIFOZRUSENO,
        
        /// <remarks/>
        [XmlEnum("ADRESA NEEXISTUJE")]
        ADRESANEEXISTUJE,
        
        /// <remarks/>
        [XmlEnum("ADRESA SMAZANA")]
        ADRESASMAZANA,
        
        /// <remarks/>
        [XmlEnum("JENOM ASYNC")]
        JENOMASYNC,
        
        /// <remarks/>
        [XmlEnum("MIMO PORADI")]
        MIMOPORADI,
        
        /// <remarks/>
        [XmlEnum("NEPLATNY CAS")]
        NEPLATNYCAS,
        
        /// <remarks/>
        [XmlEnum("STARSI VERZE")]
        STARSIVERZE,
        
        /// <remarks/>
        [XmlEnum("NEPLATNA VERZE")]
        NEPLATNAVERZE,
        
        /// <remarks/>
        [XmlEnum("DUPLICITNI ZADOST")]
        DUPLICITNIZADOST,
        
        /// <remarks/>
        [XmlEnum("NENI IMPLEMENTOVANO")]
        NENIIMPLEMENTOVANO,
        
        /// <remarks/>
        [XmlEnum("NENI K DISPOZICI")]
        NENIKDISPOZICI,
        
        /// <remarks/>
        NENALEZENO,
        
        /// <remarks/>
        [XmlEnum("PROBIHA ZPRACOVANI")]
        PROBIHAZPRACOVANI,
        
        /// <remarks/>
        [XmlEnum("NEVALIDNI DATA")]
        NEVALIDNIDATA,
        
        /// <remarks/>
        [XmlEnum("NEVALIDNI ZADOST")]
        NEVALIDNIZADOST,
        
        /// <remarks/>
        [XmlEnum("APLIKACNI CHYBA")]
        APLIKACNICHYBA,

        /// <remarks/>
        [XmlEnum("CHYBA VOLANI REGISTRU")]
        CHYBAVOLANIREGISTRU,

        /// <remarks/>
        [XmlEnum("CHYBA VOLANI AIS")]
        CHYBAVOLANIAIS,

        /// <remarks/>
        [XmlEnum("SPECIFIKACE V POPISU")]
        SPECIFIKACEVPOPISU,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public partial class IdentifikatorRuianType
    {

        private string kodPrvkuField;

        private TypPrvkuRuianType typPrvkuField;

        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(DataType = "NMTOKEN")]
        public string KodPrvku
        {
            get
            {
                return this.kodPrvkuField;
            }
            set
            {
                this.kodPrvkuField = value;
            }
        }

        /// <remarks/>
        public TypPrvkuRuianType TypPrvku
        {
            get
            {
                return this.typPrvkuField;
            }
            set
            {
                this.typPrvkuField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostAifoIcoIdAdrAbstractType : IszrZadostAbstractType {
        
        private MapaAifoType mapaAifoField;
        
        private SeznamIcoTypeIco[] seznamIcoField;
        
        private SeznamIdAdresType seznamIdAdresField;
        
        public MapaAifoType MapaAifo {
            get {
                return this.mapaAifoField;
            }
            set {
                this.mapaAifoField = value;
            }
        }
        
        [System.Xml.Serialization.XmlArrayItemAttribute("Ico", Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1", IsNullable=false)]
        public SeznamIcoTypeIco[] SeznamIco {
            get {
                return this.seznamIcoField;
            }
            set {
                this.seznamIcoField = value;
            }
        }
        
        public SeznamIdAdresType SeznamIdAdres {
            get {
                return this.seznamIdAdresField;
            }
            set {
                this.seznamIdAdresField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [DebuggerStepThroughAttribute()]
    [DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostBsiAbstractType : IszrZadostAbstractType {
        
        private MapaBsiType mapaBsiField;
        
        public MapaBsiType MapaBsi {
            get {
                return this.mapaBsiField;
            }
            set {
                this.mapaBsiField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [Serializable]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
    public abstract partial class IszrZadostRAifoIcoAbstractType : IszrZadostAbstractType
    {
        private MapaAifoType mapaAifoField;

        private SeznamIcoTypeIco[] seznamIcoField;

        /// <remarks/>
        public MapaAifoType MapaAifo
        {
            get
            {
                return this.mapaAifoField;
            }
            set
            {
                this.mapaAifoField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlArrayItemAttribute("Ico", Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1", IsNullable = false)]
        public SeznamIcoTypeIco[] SeznamIco
        {
            get
            {
                return this.seznamIcoField;
            }
            set
            {
                this.seznamIcoField = value;
            }
        }
    }

    public partial class RobCtiAifoType {
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRuianCtiPrvekAdresniMisto2:v1")]
    public partial class RuianCtiPrvekAdresniMisto2Type : IszrZadostAbstractType {
        
        private RuianCtiPrvekAdresniMisto2TypeZadost zadostField;
        
        /// <remarks/>
        public RuianCtiPrvekAdresniMisto2TypeZadost Zadost {
            get {
                return this.zadostField;
            }
            set {
                this.zadostField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum StavOvereniPrvkuRuianType {
        
        existuje,
        
        nenalezen,
        
        zrusen,
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum TypAdresniLokalityType {
        
        OB,
        
        MP,
    }

    public partial class MapaBsiType {
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:iszr:schemas:IszrRuianCtiPrvekAdresniMisto2:v1")]
    public partial class RuianCtiPrvekAdresniMisto2TypeZadost {
        
        private CtiAdresniMistoDotazType ruianCtiPrvekAdresniMisto2DataField;
        
        /// <remarks/>
        public CtiAdresniMistoDotazType RuianCtiPrvekAdresniMisto2Data {
            get {
                return this.ruianCtiPrvekAdresniMisto2DataField;
            }
            set {
                this.ruianCtiPrvekAdresniMisto2DataField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
    public enum TypPrvkuRuianType {
        
        PA,
        
        SO,
        
        AD,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ruian:schemas:CtiAdresniMisto:v2")]
    public partial class CtiAdresniMistoDotazType {
        
        private int kodField;
        
        private AdresniMistoPolozkyType pozadovaneUdajeField;
        
        /// <remarks/>
        public int Kod {
            get {
                return this.kodField;
            }
            set {
                this.kodField = value;
            }
        }
        
        /// <remarks/>
        public AdresniMistoPolozkyType PozadovaneUdaje {
            get {
                return this.pozadovaneUdajeField;
            }
            set {
                this.pozadovaneUdajeField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozky:v2")]
    public partial class AdresniMistoPolozkyType {
        
        private bool vsechnyInformaceField;
        
        private bool vsechnyInformaceFieldSpecified;
        
        private bool kodField;
        
        private bool kodFieldSpecified;
        
        private bool nespravnyField;
        
        private bool nespravnyFieldSpecified;
        
        private bool cisloDomovniField;
        
        private bool cisloDomovniFieldSpecified;
        
        private bool cisloOrientacniField;
        
        private bool cisloOrientacniFieldSpecified;
        
        private bool cisloOrientacniPismenoField;
        
        private bool cisloOrientacniPismenoFieldSpecified;
        
        private bool pscField;
        
        private bool pscFieldSpecified;
        
        private StavebniObjektPolozkyBaseType stavebniObjektField;
        
        private UlicePolozkyBaseType uliceField;
        
        private bool vOKodField;
        
        private bool vOKodFieldSpecified;
        
        private bool platiOdField;
        
        private bool platiOdFieldSpecified;
        
        private bool idTransakceField;
        
        private bool idTransakceFieldSpecified;
        
        private bool globalniIdNavrhuZmenyField;
        
        private bool globalniIdNavrhuZmenyFieldSpecified;
        
        private bool definicniBodField;
        
        private bool definicniBodFieldSpecified;
        
        private UupPolozkyBaseType navazaneUUPField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public bool VsechnyInformace {
            get {
                return this.vsechnyInformaceField;
            }
            set {
                this.vsechnyInformaceField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool VsechnyInformaceSpecified {
            get {
                return this.vsechnyInformaceFieldSpecified;
            }
            set {
                this.vsechnyInformaceFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public bool Kod {
            get {
                return this.kodField;
            }
            set {
                this.kodField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool KodSpecified {
            get {
                return this.kodFieldSpecified;
            }
            set {
                this.kodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public bool Nespravny {
            get {
                return this.nespravnyField;
            }
            set {
                this.nespravnyField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool NespravnySpecified {
            get {
                return this.nespravnyFieldSpecified;
            }
            set {
                this.nespravnyFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public bool CisloDomovni {
            get {
                return this.cisloDomovniField;
            }
            set {
                this.cisloDomovniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CisloDomovniSpecified {
            get {
                return this.cisloDomovniFieldSpecified;
            }
            set {
                this.cisloDomovniFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public bool CisloOrientacni {
            get {
                return this.cisloOrientacniField;
            }
            set {
                this.cisloOrientacniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CisloOrientacniSpecified {
            get {
                return this.cisloOrientacniFieldSpecified;
            }
            set {
                this.cisloOrientacniFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public bool CisloOrientacniPismeno {
            get {
                return this.cisloOrientacniPismenoField;
            }
            set {
                this.cisloOrientacniPismenoField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CisloOrientacniPismenoSpecified {
            get {
                return this.cisloOrientacniPismenoFieldSpecified;
            }
            set {
                this.cisloOrientacniPismenoFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public bool Psc {
            get {
                return this.pscField;
            }
            set {
                this.pscField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PscSpecified {
            get {
                return this.pscFieldSpecified;
            }
            set {
                this.pscFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public StavebniObjektPolozkyBaseType StavebniObjekt {
            get {
                return this.stavebniObjektField;
            }
            set {
                this.stavebniObjektField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public UlicePolozkyBaseType Ulice {
            get {
                return this.uliceField;
            }
            set {
                this.uliceField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public bool VOKod {
            get {
                return this.vOKodField;
            }
            set {
                this.vOKodField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool VOKodSpecified {
            get {
                return this.vOKodFieldSpecified;
            }
            set {
                this.vOKodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public bool PlatiOd {
            get {
                return this.platiOdField;
            }
            set {
                this.platiOdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PlatiOdSpecified {
            get {
                return this.platiOdFieldSpecified;
            }
            set {
                this.platiOdFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public bool IdTransakce {
            get {
                return this.idTransakceField;
            }
            set {
                this.idTransakceField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool IdTransakceSpecified {
            get {
                return this.idTransakceFieldSpecified;
            }
            set {
                this.idTransakceFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public bool GlobalniIdNavrhuZmeny {
            get {
                return this.globalniIdNavrhuZmenyField;
            }
            set {
                this.globalniIdNavrhuZmenyField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool GlobalniIdNavrhuZmenySpecified {
            get {
                return this.globalniIdNavrhuZmenyFieldSpecified;
            }
            set {
                this.globalniIdNavrhuZmenyFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public bool DefinicniBod {
            get {
                return this.definicniBodField;
            }
            set {
                this.definicniBodField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DefinicniBodSpecified {
            get {
                return this.definicniBodFieldSpecified;
            }
            set {
                this.definicniBodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public UupPolozkyBaseType NavazaneUUP {
            get {
                return this.navazaneUUPField;
            }
            set {
                this.navazaneUUPField = value;
            }
        }
    }

    public partial class UupPolozkyBaseType {
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPodminka:v2")]
    public partial class AdresniMistoPodminkaType {
        
        private int kodField;

        private bool kodFieldSpecified;

        private int cisloDomovniField;

        private bool cisloDomovniFieldSpecified;

        private int cisloOrientacniField;

        private bool cisloOrientacniFieldSpecified;

        private string cisloOrientacniPismenoField;

        private int pscField;

        private bool pscFieldSpecified;

        private StavebniObjektType stavebniObjektField;

        private UliceType uliceField;

        private int vOKodField;

        private bool vOKodFieldSpecified;

        private MultiSurfacePropertyType ohradaField;
        
        /// <remarks/>
        public int Kod {
            get {
                return this.kodField;
            }
            set {
                this.kodField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool KodSpecified {
            get {
                return this.kodFieldSpecified;
            }
            set {
                this.kodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public int CisloDomovni {
            get {
                return this.cisloDomovniField;
            }
            set {
                this.cisloDomovniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CisloDomovniSpecified {
            get {
                return this.cisloDomovniFieldSpecified;
            }
            set {
                this.cisloDomovniFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public int CisloOrientacni {
            get {
                return this.cisloOrientacniField;
            }
            set {
                this.cisloOrientacniField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CisloOrientacniSpecified {
            get {
                return this.cisloOrientacniFieldSpecified;
            }
            set {
                this.cisloOrientacniFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public string CisloOrientacniPismeno {
            get {
                return this.cisloOrientacniPismenoField;
            }
            set {
                this.cisloOrientacniPismenoField = value;
            }
        }
        
        /// <remarks/>
        public int Psc {
            get {
                return this.pscField;
            }
            set {
                this.pscField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PscSpecified {
            get {
                return this.pscFieldSpecified;
            }
            set {
                this.pscFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public StavebniObjektType StavebniObjekt {
            get {
                return this.stavebniObjektField;
            }
            set {
                this.stavebniObjektField = value;
            }
        }
        
        /// <remarks/>
        public UliceType Ulice {
            get {
                return this.uliceField;
            }
            set {
                this.uliceField = value;
            }
        }
        
        /// <remarks/>
        public int VOKod {
            get {
                return this.vOKodField;
            }
            set {
                this.vOKodField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool VOKodSpecified {
            get {
                return this.vOKodFieldSpecified;
            }
            set {
                this.vOKodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public MultiSurfacePropertyType Ohrada {
            get {
                return this.ohradaField;
            }
            set {
                this.ohradaField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="IszrRuianVyhledejPrvekAdresniMistoBinding", Namespace="urn:cz:isvs:iszr:services:IszrRuianVyhledejPrvekAdresniMisto:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_Completeness_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_LogicalConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_PositionalAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_ThematicAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_TemporalAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_CompletenessCommission_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_CompletenessOmission_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_ConceptualConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_DomainConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_FormatConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_TopologicalConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_AbsoluteExternalPositionalAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_GriddedDataPositionalAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_RelativeInternalPositionalAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_ThematicClassificationCorrectness_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_NonQuantitativeAttributeAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_QuantitativeAttributeAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_AccuracyOfATimeMeasurement_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_TemporalConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_TemporalValidity_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_QuantitativeResult_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_ConformanceResult_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_Band_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_ImageDescription_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_CoverageDescription_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_FeatureCatalogueDescription_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_Georectified_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_Georeferenceable_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_VectorSpatialRepresentation_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_GridSpatialRepresentation_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_StereoMate_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_ProductionSeries_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Sensor_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Platform_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Initiative_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Series_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_OtherAggregate_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RS_ReferenceSystem_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_SecurityConstraints_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_LegalConstraints_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_DistributionUnits_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EX_GeographicDescription_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EX_SpatialTemporalExtent_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EX_GeographicBoundingBox_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EX_BoundingPolygon_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Association_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_ServiceIdentification_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_DataIdentification_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PT_LocaleContainer_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TimeClockPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AngleChoiceType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(GeocentricCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OperationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(GeometricComplexPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CountPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(QuantityPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CategoryPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BooleanPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiSolidPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiCurvePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiPointPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiGeometryPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatumPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TransformationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ConversionPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PassThroughOperationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ConcatenatedOperationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(GeneralTransformationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SingleOperationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TimeTopologyComplexPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RingPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractMetadataPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractMemberType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(InlinePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(LinearRingPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractFeatureMemberType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TemporalCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ImageCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EngineeringCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DerivedCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ProjectedCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VerticalCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CompoundCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TopoVolumePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TopoSurfacePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TopoCurvePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TopoPointPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OmezeniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MluvnickeCharakteristikyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TransakceType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PlatnostDatKType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Number_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomVolume_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomTime_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomVelocity_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomArea_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomScale_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomAngle_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ScopedName_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(LocalName_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Scale_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Angle_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Length_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Multiplicity_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(extended))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(simple))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VyhledejAdresniMistoResponseType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VyhledejAdresniMistoRequestType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaFrontyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrOdpovedAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OdpovedRozhraniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AsyncDotazDataResponseType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BinarniDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IdentifikatorRuianType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AutorizaceType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractObject_Type))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UnitOfMeasureType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractGMLType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAsyncAbstractType))]
    public partial class IszrRuianVyhledejPrvekAdresniMistoService : System.Web.Services.Protocols.SoapHttpClientProtocol, Syvafen.Core.Data.IIszrService {
        
        private System.Threading.SendOrPostCallback IszrRuianVyhledejPrvekAdresniMistoOperationCompleted;
        
        private bool useDefaultCredentialsSetExplicitly;

        public string LastErrResponseString { get; private set; }

        protected override System.Net.WebResponse GetWebResponse(System.Net.WebRequest request) {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Syvafen.IDM.ISZR.Common.GetResponseString(response);
            return response;
        }
        
        /// <remarks/>
        public IszrRuianVyhledejPrvekAdresniMistoService() {
            if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
                this.UseDefaultCredentials = true;
                this.useDefaultCredentialsSetExplicitly = false;
            }
            else {
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        /// <remarks/>
        public new string Url {
            get {
                return base.Url;
            }
            set {
                if ((((this.IsLocalFileSystemWebService(base.Url) == true) 
                            && (this.useDefaultCredentialsSetExplicitly == false)) 
                            && (this.IsLocalFileSystemWebService(value) == false))) {
                    base.UseDefaultCredentials = false;
                }
                base.Url = value;
            }
        }
        
        /// <remarks/>
        public new bool UseDefaultCredentials {
            get {
                return base.UseDefaultCredentials;
            }
            set {
                base.UseDefaultCredentials = value;
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        /// <remarks/>
        public event IszrRuianVyhledejPrvekAdresniMistoCompletedEventHandler IszrRuianVyhledejPrvekAdresniMistoCompleted;
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("IszrRuianVyhledejPrvekAdresniMisto", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Bare)]
        [return: System.Xml.Serialization.XmlElementAttribute("RuianVyhledejPrvekAdresniMistoResponse", Namespace="urn:cz:isvs:iszr:schemas:IszrRuianVyhledejPrvekAdresniMisto:v1")]
        public RuianVyhledejPrvekAdresniMistoResponseType IszrRuianVyhledejPrvekAdresniMisto([System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRuianVyhledejPrvekAdresniMisto:v1")] RuianVyhledejPrvekAdresniMistoType RuianVyhledejPrvekAdresniMisto) {
            object[] results = this.Invoke("IszrRuianVyhledejPrvekAdresniMisto", new object[] {
                        RuianVyhledejPrvekAdresniMisto});
            return ((RuianVyhledejPrvekAdresniMistoResponseType)(results[0]));
        }
        
        /// <remarks/>
        public void IszrRuianVyhledejPrvekAdresniMistoAsync(RuianVyhledejPrvekAdresniMistoType RuianVyhledejPrvekAdresniMisto) {
            this.IszrRuianVyhledejPrvekAdresniMistoAsync(RuianVyhledejPrvekAdresniMisto, null);
        }
        
        /// <remarks/>
        public void IszrRuianVyhledejPrvekAdresniMistoAsync(RuianVyhledejPrvekAdresniMistoType RuianVyhledejPrvekAdresniMisto, object userState) {
            if ((this.IszrRuianVyhledejPrvekAdresniMistoOperationCompleted == null)) {
                this.IszrRuianVyhledejPrvekAdresniMistoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIszrRuianVyhledejPrvekAdresniMistoOperationCompleted);
            }
            this.InvokeAsync("IszrRuianVyhledejPrvekAdresniMisto", new object[] {
                        RuianVyhledejPrvekAdresniMisto}, this.IszrRuianVyhledejPrvekAdresniMistoOperationCompleted, userState);
        }
        
        private void OnIszrRuianVyhledejPrvekAdresniMistoOperationCompleted(object arg) {
            if ((this.IszrRuianVyhledejPrvekAdresniMistoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IszrRuianVyhledejPrvekAdresniMistoCompleted(this, new IszrRuianVyhledejPrvekAdresniMistoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        public new void CancelAsync(object userState) {
            base.CancelAsync(userState);
        }
        
        private bool IsLocalFileSystemWebService(string url) {
            if (((url == null) 
                        || (url == string.Empty))) {
                return false;
            }
            System.Uri wsUri = new System.Uri(url);
            if (((wsUri.Port >= 1024) 
                        && (string.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) == 0))) {
                return true;
            }
            return false;
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:iszr:schemas:IszrRuianVyhledejPrvekAdresniMisto:v1")]
    public partial class RuianVyhledejPrvekAdresniMistoTypeZadost {
        
        private VyhledejAdresniMistoDotazType ruianVyhledejPrvekAdresniMisto2DataField;
        
        /// <remarks/>
        public VyhledejAdresniMistoDotazType RuianVyhledejPrvekAdresniMistoData {
            get {
                return this.ruianVyhledejPrvekAdresniMisto2DataField;
            }
            set {
                this.ruianVyhledejPrvekAdresniMisto2DataField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ruian:schemas:VyhledejAdresniMisto:v2")]
    public partial class VyhledejAdresniMistoDotazType {
        
        private AdresniMistoPodminkaType podminkaField;
        
        private AdresniMistoPolozkyBaseType pozadovaneUdajeField;
        
        /// <remarks/>
        public AdresniMistoPodminkaType Podminka {
            get {
                return this.podminkaField;
            }
            set {
                this.podminkaField = value;
            }
        }
        
        /// <remarks/>
        public AdresniMistoPolozkyBaseType PozadovaneUdaje {
            get {
                return this.pozadovaneUdajeField;
            }
            set {
                this.pozadovaneUdajeField = value;
            }
        }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class AsyncDotazDataResponseType
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class AutorizaceType1
    {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:rpp:schemas:RppVypisOpravneniNaProvedeniSluzby:v1")]
    public partial class BinarniDataType
    {
    }

    public delegate void IszrRuianVyhledejPrvekAdresniMistoCompletedEventHandler(object sender, IszrRuianVyhledejPrvekAdresniMistoCompletedEventArgs e);

    public partial class MluvnickeCharakteristikyType {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrProbe:v1")]
    public partial class OdpovedRozhraniType
    {
        public string NazevRozhrani { get; set; }
        public ProbeStatusType ProbeStatus { get; set; }
        public OdpovedRozhraniTypeOdpoved Odpoved { get; set; }
    }

    public partial class OmezeniType {
    }

    public partial class PlatnostDatKType {
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAsyncVypisFronty:v1")]
    public partial class PolozkaFrontyType
    {
        public string KodAsyncSluzby { get; set; }
        public DateTime CasVytvoreni { get; set; }
        public DateTime CasExpirace { get; set; }
        public decimal IdTransakce { get; set; }
        public string IszrZadostId { get; set; }
    }

    public partial class TransakceType {
    }

    public partial class VyhledejAdresniMistoRequestType {
    }

    public partial class VyhledejAdresniMistoResponseType {
    }

    public partial class IszrRuianVyhledejPrvekAdresniMistoCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;

        internal IszrRuianVyhledejPrvekAdresniMistoCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : base(exception, cancelled, userState) {
            this.results = results;
        }
    }

    [Serializable()]
    [XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:iszr:schemas:IszrProbe:v1")]
    public partial class OdpovedRozhraniTypeOdpoved
    {
        public bool StatusDat { get; set; }
        public DateTime CasVydejeOdpovedi { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrProbe:v1")]
    public partial class ProbeStatusType
    {
        public VysledekProbeKodType VysledekProbeKodType { get; set; }

        [XmlElement("VysledekDetail")]
        public StatusTypeVysledekDetail[] VysledekDetail { get; set; }
    }

    [Serializable()]
    [XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrProbe:v1")]
    public enum VysledekProbeKodType
    {
        OK,
        CHYBA,
        VAROVANI,
    }

    public partial class RuianVyhledejPrvekAdresniMistoResponseType
    {
        public OdpovedInfoType OdpovedInfo { get; set; }
    }

    public partial class UlicePolozkyBaseType
    {
        public bool VsechnyInformace { get; set; }
        public bool VsechnyInformaceSpecified { get; set; }
    }
}
