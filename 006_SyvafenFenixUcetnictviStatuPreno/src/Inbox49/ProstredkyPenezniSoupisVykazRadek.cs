namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox49 {
    using System;

    /// <remarks/>
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:SoupisPeneznichProstredku:v1")]
	public class ProstredkyPenezniSoupisVykazRadek {
		
		private UcetSyntetickyCisloType ucetSyntetickyField;
		
		private BankaUcetStructure ucetBankovniCisloField;
		
		private DatumXMLOmezenyRozsahType vkladTrvaniField;
		
		private FinancniCastkaType zustatekPocatecniField;
		
		private FinancniCastkaType obratMDField;
		
		private FinancniCastkaType obratDALField;
		
		private FinancniCastkaType zustatekKonecnyField;
		
		private MenaKodVycetType menaField;
		
		private FinancniCastkaType zustatekKonecnyCiziMenaField;
		
		/// <remarks/>
		public UcetSyntetickyCisloType UcetSynteticky {
			get {
				return this.ucetSyntetickyField;
			}
			set {
				this.ucetSyntetickyField = value;
			}
		}
		
		/// <remarks/>
		public BankaUcetStructure UcetBankovniCislo {
			get {
				return this.ucetBankovniCisloField;
			}
			set {
				this.ucetBankovniCisloField = value;
			}
		}

		/// <remarks/>
		public DatumXMLOmezenyRozsahType VkladTrvani {
			get {
				return this.vkladTrvaniField;
			}
			set {
				this.vkladTrvaniField = value;
			}
		}
		
		/// <remarks/>
		public FinancniCastkaType ZustatekPocatecni {
			get {
				return this.zustatekPocatecniField;
			}
			set {
				this.zustatekPocatecniField = value;
			}
		}
		
		/// <remarks/>
		public FinancniCastkaType ObratMD {
			get {
				return this.obratMDField;
			}
			set {
				this.obratMDField = value;
			}
		}
		
		/// <remarks/>
		public FinancniCastkaType ObratDAL {
			get {
				return this.obratDALField;
			}
			set {
				this.obratDALField = value;
			}
		}
		
		/// <remarks/>
		public FinancniCastkaType ZustatekKonecny {
			get {
				return this.zustatekKonecnyField;
			}
			set {
				this.zustatekKonecnyField = value;
			}
		}
		
		/// <remarks/>
		public MenaKodVycetType Mena {
			get {
				return this.menaField;
			}
			set {
				this.menaField = value;
			}
		}
		
		/// <remarks/>
		public FinancniCastkaType ZustatekKonecnyCiziMena {
			get {
				return this.zustatekKonecnyCiziMenaField;
			}
			set {
				this.zustatekKonecnyCiziMenaField = value;
			}
		}
	}
}
