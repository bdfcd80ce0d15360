using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.KZR.ISZR.Services;
using Syvafen.KZR.ISZR.Services.Interfaces;
using Syvafen.IDM.ISZR;

// Schema and proxy types of this ISZR service that the code uses and the repository lacks. Where the same
// schema type stands in another service's proxy (051, 022), its declaration is repeated here; the others
// and the Iszr*Service proxy class are written from their calls.
namespace Syvafen.KZR.ISZR
{

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
  public partial class AdresaPobytuStavType : AdresaPobytuType, IAdresaPobytuStavType {
    
    /// <summary>
    /// stav and zmenaCas become XML attributes and are written only while their Specified flags are
    /// true.
    /// </summary>
    private StavType stavField;
    
    private bool stavFieldSpecified;
    
    private System.DateTime zmenaCasField;
    
    private bool zmenaCasFieldSpecified;
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlAttributeAttribute()]
    public StavType stav {
      get {
        return this.stavField;
      }
      set {
        this.stavField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlIgnoreAttribute()]
    public bool stavSpecified {
      get {
        return this.stavFieldSpecified;
      }
      set {
        this.stavFieldSpecified = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlAttributeAttribute()]
    public System.DateTime zmenaCas {
      get {
        return this.zmenaCasField;
      }
      set {
        this.zmenaCasField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlIgnoreAttribute()]
    public bool zmenaCasSpecified {
      get {
        return this.zmenaCasFieldSpecified;
      }
      set {
        this.zmenaCasFieldSpecified = value;
      }
    }
  }

    public partial class DatovaSchrankaStavType1 : IDatovaSchrankaStavType {
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class DatumNarozeniStavType : IDatumNarozeniStavType
    {
        [XmlAttribute] public StavType stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlAttribute] public DateTime zmenaCas { get; set; }
        [XmlIgnore] public bool zmenaCasSpecified { get; set; }
        [XmlText] public DateTime Value { get; set; }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class DatumPravniMociUmrtiStavType : IDatumPravniMociUmrtiStavType
    {
        [XmlAttribute] public StavType stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlAttribute] public DateTime zmenaCas { get; set; }
        [XmlIgnore] public bool zmenaCasSpecified { get; set; }
        [XmlText] public DateTime Value { get; set; }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class DatumUmrtiStavType : IDatumUmrtiStavType
    {
        [XmlAttribute] public StavType stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlAttribute] public DateTime zmenaCas { get; set; }
        [XmlIgnore] public bool zmenaCasSpecified { get; set; }
        [XmlText] public DateTime Value { get; set; }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class DokladStavType : IDokladStavType
    {
        [XmlAttribute] public StavType stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlAttribute] public DateTime zmenaCas { get; set; }
        [XmlIgnore] public bool zmenaCasSpecified { get; set; }
        [XmlElement] public string Cislo { get; set; }
        [XmlElement] public string Druh { get; set; }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class DorucovaciAdresaStavType : DorucovaciAdresaType, IDorucovaciAdresaStavType
    {
        [XmlAttribute] public StavType stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlAttribute] public DateTime zmenaCas { get; set; }
        [XmlIgnore] public bool zmenaCasSpecified { get; set; }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [Serializable]
    [XmlInclude(typeof(DorucovaciAdresaStavType))]
    [XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class DorucovaciAdresaType
    {
        [XmlElement] public int AdresaCr { get; set; }
        [XmlIgnore] public bool AdresaCrSpecified { get; set; }
        [XmlElement] public string AdresaOstatni { get; set; }
        [XmlAttribute] public TypDorucovaciAdresyType typAdresy { get; set; }
        [XmlIgnore] public bool typAdresySpecified { get; set; }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class JmenoStavType : IJmenoStavType
    {
        [XmlAttribute] public StavType stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlAttribute] public DateTime zmenaCas { get; set; }
        [XmlIgnore] public bool zmenaCasSpecified { get; set; }
        [XmlText] public string Value { get; set; }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class MistoNarozeniStavType : MistoNarozeniType, IMistoNarozeniStavType
    {
        [XmlAttribute] public StavType stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlAttribute] public DateTime zmenaCas { get; set; }
        [XmlIgnore] public bool zmenaCasSpecified { get; set; }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [Serializable]
    [XmlInclude(typeof(MistoNarozeniStavType))]
    [XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class MistoNarozeniType
    {
        [XmlElement("MistoCr", typeof(MistoCrType))]
        [XmlElement("MistoSvet", typeof(MistoSvetType))]
        public object Item { get; set; }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class MistoUmrtiStavType : MistoUmrtiType, IMistoUmrtiStavType
    {
        [XmlAttribute] public StavType stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlAttribute] public DateTime zmenaCas { get; set; }
        [XmlIgnore] public bool zmenaCasSpecified { get; set; }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [Serializable]
    [XmlInclude(typeof(MistoUmrtiStavType))]
    [XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class MistoUmrtiType
    {
        [XmlElement("MistoCr", typeof(MistoCrType))]
        [XmlElement("MistoSvet", typeof(MistoSvetType))]
        public object Item { get; set; }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class ObcanstviStavType : IObcanstviStavType
    {
        [XmlAttribute] public StavType stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlAttribute] public DateTime zmenaCas { get; set; }
        [XmlIgnore] public bool zmenaCasSpecified { get; set; }
        [XmlText] public string Value { get; set; }
    }

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class PrijmeniStavType : IPrijmeniStavType
    {
        [XmlAttribute] public StavType stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlAttribute] public DateTime zmenaCas { get; set; }
        [XmlIgnore] public bool zmenaCasSpecified { get; set; }
        [XmlText] public string Value { get; set; }
    }

	[GeneratedCode("System.Xml", "4.8.4084.0")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
	public partial class MistoCrType
	{
		[XmlAttribute]
		public bool obec { get; set; }

		[XmlIgnore]
		public bool obecSpecified { get; set; }

		[XmlText]
		public int Value { get; set; }
	}

	[GeneratedCode("System.Xml", "4.8.4084.0")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
	public partial class MistoSvetType
	{
		public string MistoSvet { get; set; }

		public int Stat { get; set; }
	}

    [GeneratedCode("System.Xml", "4.8.9032.0")]
    [Serializable]
    [XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
    public partial class DokladStavType2 : IDokladStavType2
    {
        [XmlAttribute] public StavType stav { get; set; }
        [XmlIgnore] public bool stavSpecified { get; set; }
        [XmlAttribute] public DateTime zmenaCas { get; set; }
        [XmlIgnore] public bool zmenaCasSpecified { get; set; }
        [XmlElement] public string Cislo { get; set; }
        [XmlElement] public string Druh { get; set; }
        [XmlElement] public DateTime PlatnostDo { get; set; }
    }

    public partial class DatovaSchrankaStavType1
    {
        public bool stavSpecified { get; set; }
        public bool zmenaCasSpecified { get; set; }
    }

    public partial class DatovaSchrankaStavType1
    {
        public string Value { get; set; }
        public Syvafen.IDM.ISZR.StavType stav { get; set; }
        public System.DateTime zmenaCas { get; set; }
    }
}
