namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox49 {
    using System;

    /// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")]
	public class VykazZiskuAztratVyhlaska503 {
		
		private VykazUcetniHlavickaType vykazHlavickaField;
		
		private RadekType1[] ucetTechnickyField;
		
		private RadekType1[] ucetNetechnickyField;
		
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
		public RadekType1[] UcetTechnicky {
			get {
				return this.ucetTechnickyField;
			}
			set {
				this.ucetTechnickyField = value;
			}
		}
		
		/// <remarks/>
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
}
