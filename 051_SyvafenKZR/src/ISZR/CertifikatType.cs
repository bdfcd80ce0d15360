namespace Syvafen.KZR.ISZR 
{
	using System.Xml.Serialization;

	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
	[System.Xml.Serialization.XmlIncludeAttribute(typeof(CertifikatStavType))]
	public partial class CertifikatType {
		
		private long serioveCisloField;
		
		private string vydavatelField;
		
		private System.DateTime platnostDoField;
		
		private System.DateTime odvolanoOdField;
		
		private bool odvolanoOdFieldSpecified;
		
		/// <remarks/>
		public long SerioveCislo {
			get {
				return this.serioveCisloField;
			}
			set {
				this.serioveCisloField = value;
			}
		}
		
		/// <remarks/>
		public string Vydavatel {
			get {
				return this.vydavatelField;
			}
			set {
				this.vydavatelField = value;
			}
		}
		
		/// <remarks/>
		public System.DateTime PlatnostDo {
			get {
				return this.platnostDoField;
			}
			set {
				this.platnostDoField = value;
			}
		}
		
		/// <remarks/>
		public System.DateTime OdvolanoOd {
			get {
				return this.odvolanoOdField;
			}
			set {
				this.odvolanoOdField = value;
			}
		}
		
		/// <remarks/>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public bool OdvolanoOdSpecified {
			get {
				return this.odvolanoOdFieldSpecified;
			}
			set {
				this.odvolanoOdFieldSpecified = value;
			}
		}
	}
}
