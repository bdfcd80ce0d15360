namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox49 {
    using System;

	/// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1")]
	public class UpominkaTypType : IdentifikatorType {
	}
    
    /// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1")]
	public class UpominkaZaznamUcetni {
		
		private SubjektICOType subjektICOField;
		
		private UpominkaTypType upominkaTypField;
		
		private DruhReportuType vykazTypField;
		
		private DatumVykazType datumVykazField;
		
		private DatumXMLOmezenyRozsahType datumOdeslaniZmeskanyField;
		
		private DatumXMLOmezenyRozsahType datumOdeslaniNovyField;
		
		private DatumXMLOmezenyRozsahType datumOdeslaniUpominkyField;
		
		private TextType popisField;
		
		/// <remarks/>
		public SubjektICOType SubjektICO {
			get {
				return this.subjektICOField;
			}
			set {
				this.subjektICOField = value;
			}
		}
		
		/// <remarks/>
		public UpominkaTypType UpominkaTyp {
			get {
				return this.upominkaTypField;
			}
			set {
				this.upominkaTypField = value;
			}
		}
		
		/// <remarks/>
		public DruhReportuType VykazTyp {
			get {
				return this.vykazTypField;
			}
			set {
				this.vykazTypField = value;
			}
		}
		
		/// <remarks/>
		public DatumVykazType DatumVykaz {
			get {
				return this.datumVykazField;
			}
			set {
				this.datumVykazField = value;
			}
		}
		
		/// <remarks/>
		public DatumXMLOmezenyRozsahType DatumOdeslaniZmeskany {
			get {
				return this.datumOdeslaniZmeskanyField;
			}
			set {
				this.datumOdeslaniZmeskanyField = value;
			}
		}
		
		/// <remarks/>
		public DatumXMLOmezenyRozsahType DatumOdeslaniNovy {
			get {
				return this.datumOdeslaniNovyField;
			}
			set {
				this.datumOdeslaniNovyField = value;
			}
		}
		
		/// <remarks/>
		public DatumXMLOmezenyRozsahType DatumOdeslaniUpominky {
			get {
				return this.datumOdeslaniUpominkyField;
			}
			set {
				this.datumOdeslaniUpominkyField = value;
			}
		}
		
		/// <remarks/>
		public TextType Popis {
			get {
				return this.popisField;
			}
			set {
				this.popisField = value;
			}
		}
	}
}
