namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox49 {
    using System;

    /// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztrat:v1")]
	public class VykazZiskuAztrat {
		
		private VykazUcetniHlavickaType vykazHlavickaField;
		
		private RadekType[] nakladyField;
		
		private RadekType[] vynosyField;
		
		private RadekType[] vysledekHospodareniField;
		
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
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public RadekType[] Naklady {
			get {
				return this.nakladyField;
			}
			set {
				this.nakladyField = value;
			}
		}
		
		/// <remarks/>
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public RadekType[] Vynosy {
			get {
				return this.vynosyField;
			}
			set {
				this.vynosyField = value;
			}
		}
		
		/// <remarks/>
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
}
