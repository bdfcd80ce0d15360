namespace Syvafen.KZR.ISZR 
{
	using System.Xml.Serialization;
	using Syvafen.KZR.ISZR.Services.Interfaces;

	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
	public partial class CertifikatStavType : CertifikatType, ICertifikatStavType, ICertifikatType {
		
		private Syvafen.IDM.ISZR.StavType stavField;
		
		private bool stavFieldSpecified;
		
		private System.DateTime zmenaCasField;
		
		private bool zmenaCasFieldSpecified;
		
		/// <remarks/>
		[System.Xml.Serialization.XmlAttributeAttribute()]
		public Syvafen.IDM.ISZR.StavType stav {
			get {
				return this.stavField;
			}
			set {
				this.stavField = value;
			}
		}
		
		/// <remarks/>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public bool stavSpecified {
			get {
				return this.stavFieldSpecified;
			}
			set {
				this.stavFieldSpecified = value;
			}
		}
		
		/// <remarks/>
		[System.Xml.Serialization.XmlAttributeAttribute()]
		public System.DateTime zmenaCas {
			get {
				return this.zmenaCasField;
			}
			set {
				this.zmenaCasField = value;
			}
		}
		
		/// <remarks/>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public bool zmenaCasSpecified {
			get {
				return this.zmenaCasFieldSpecified;
			}
			set {
				this.zmenaCasFieldSpecified = value;
			}
		}
	}
}
