/*
 * Declares abstract request base classes that XmlSerializer maps onto types in the IszrAbstract
 * schema namespace. Each one derives from IszrZadostAbstractType and adds a different mix of
 * inputs: MapaAifo, a SeznamIco list of Ico items, a SeznamPrvku list of OdkazRuian items, or
 * SeznamIdAdres, either alone or in pairs. Concrete requests inherit one of these classes, and
 * IszrZadostRAifoAbstractType names RobCtiAifoType as such a subclass. The classes only hold
 * values; the serialization attributes decide how lists are wrapped and which namespace their
 * items use.
 */
namespace Syvafen.KZR.ISZR.RobCtiAifo
{
  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public abstract class IszrZadostAifoIcoAbstractType : IszrZadostAbstractType {
    
    private MapaAifoType mapaAifoField;
    
    /// <summary>
    /// XmlArrayItem makes SeznamIco a wrapper element whose children are Ico elements in the
    /// RegTypy namespace, while the wrapper itself takes this class's IszrAbstract namespace.
    /// Because IsNullable=false, no xsi:nil item is produced for a null entry.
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

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public abstract class IszrZadostIcoAbstractType : IszrZadostAbstractType {
    
    /// <summary>
    /// Same wrapper layout as the SeznamIco above, but without a MapaAifo.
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
  public abstract class IszrZadostPrvekAbstractType : IszrZadostAbstractType {
    
    /// <summary>
    /// SeznamPrvku wraps one OdkazRuian element per array entry in the RegTypy namespace. An empty
    /// array gives an empty wrapper, and a null array gives no wrapper.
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
  public abstract class IszrZadostAifoIdAdrAbstractType : IszrZadostAbstractType {
    
    /// <summary>
    /// The only class here that combines MapaAifo with SeznamIdAdres, so a request derived from it
    /// can carry both at once.
    /// </summary>
    private MapaAifoType mapaAifoField;
    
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
  public abstract class IszrZadostRIdAdrAbstractType : IszrZadostAbstractType {
    
    /// <summary>
    /// Same single member as IszrZadostIdAdrAbstractType below; the two differ only in the XML type
    /// name they map to.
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
  public abstract class IszrZadostIdAdrAbstractType : IszrZadostAbstractType {
    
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
  [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(RobCtiAifoType))]
  public abstract class IszrZadostRAifoAbstractType : IszrZadostAbstractType {
    
    /// <summary>
    /// The XmlInclude on this class lets a RobCtiAifoType instance, placed where this abstract type
    /// is expected, be written and read with its own xsi:type.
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

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public abstract class IszrZadostAifoAbstractType : IszrZadostAbstractType {
    
    /// <summary>
    /// Carries only MapaAifo and is not linked to any subclass through XmlInclude here.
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
}
