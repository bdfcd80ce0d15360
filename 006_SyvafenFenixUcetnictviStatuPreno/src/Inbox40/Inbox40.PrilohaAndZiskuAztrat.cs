namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40
{
	
	
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
	public class UcetniZaverkaPriloha
	{
		private VykazUcetniHlavickaType vykazHlavickaField;
		private UcetniZaverkaPrilohaCastA castAField;
		private UcetniZaverkaPrilohaCastB castBField;
		private PolozkaObdobiBezneMinuleRadekType[] castCField;
		private UcetniZaverkaPrilohaCastD castDField;
		private UcetniZaverkaPrilohaCastE castEField;
		private PolozkaFRadekType[] castFField;
		private UcetniZaverkaPrilohaRadek[] castGField;
		private UcetniZaverkaPrilohaRadek1[] castHField;
		private PolozkaObdobiBezneMinuleRadekType[] castIField;
		private PolozkaObdobiBezneMinuleRadekType[] castJField;
		private UcetniZaverkaPrilohaGarancePoskytnute garancePoskytnuteField;
		private ProjektRadekType[] projektyPartnerstviField;
		
		public VykazUcetniHlavickaType VykazHlavicka {
			get {
				return this.vykazHlavickaField;
			}
			set {
				this.vykazHlavickaField = value;
			}
		}
		
		public UcetniZaverkaPrilohaCastA CastA {
			get {
				return this.castAField;
			}
			set {
				this.castAField = value;
			}
		}
		
		public UcetniZaverkaPrilohaCastB CastB {
			get {
				return this.castBField;
			}
			set {
				this.castBField = value;
			}
		}
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public PolozkaObdobiBezneMinuleRadekType[] CastC {
			get {
				return this.castCField;
			}
			set {
				this.castCField = value;
			}
		}
		
		public UcetniZaverkaPrilohaCastD CastD {
			get {
				return this.castDField;
			}
			set {
				this.castDField = value;
			}
		}
		
		public UcetniZaverkaPrilohaCastE CastE {
			get {
				return this.castEField;
			}
			set {
				this.castEField = value;
			}
		}
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public PolozkaFRadekType[] CastF {
			get {
				return this.castFField;
			}
			set {
				this.castFField = value;
			}
		}
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public UcetniZaverkaPrilohaRadek[] CastG {
			get {
				return this.castGField;
			}
			set {
				this.castGField = value;
			}
		}
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public UcetniZaverkaPrilohaRadek1[] CastH {
			get {
				return this.castHField;
			}
			set {
				this.castHField = value;
			}
		}
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public PolozkaObdobiBezneMinuleRadekType[] CastI {
			get {
				return this.castIField;
			}
			set {
				this.castIField = value;
			}
		}
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public PolozkaObdobiBezneMinuleRadekType[] CastJ {
			get {
				return this.castJField;
			}
			set {
				this.castJField = value;
			}
		}
		
		public UcetniZaverkaPrilohaGarancePoskytnute GarancePoskytnute {
			get {
				return this.garancePoskytnuteField;
			}
			set {
				this.garancePoskytnuteField = value;
			}
		}
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public ProjektRadekType[] ProjektyPartnerstvi {
			get {
				return this.projektyPartnerstviField;
			}
			set {
				this.projektyPartnerstviField = value;
			}
		}
	}
	
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
	public class UcetniZaverkaPrilohaCastA {
		
		private PolozkaTextType polozkaA1Field;
		
		private PolozkaTextType polozkaA2Field;
		
		private PolozkaTextType polozkaA3Field;
		
		private PolozkaObdobiBezneMinuleRadekType[] polozkaA4Field;
		
		private PolozkaTextType polozkaA5Field;
		
		private PolozkaTextType polozkaA6Field;
		
		public PolozkaTextType PolozkaA1 {
			get {
				return this.polozkaA1Field;
			}
			set {
				this.polozkaA1Field = value;
			}
		}
		
		public PolozkaTextType PolozkaA2 {
			get {
				return this.polozkaA2Field;
			}
			set {
				this.polozkaA2Field = value;
			}
		}
		
		public PolozkaTextType PolozkaA3 {
			get {
				return this.polozkaA3Field;
			}
			set {
				this.polozkaA3Field = value;
			}
		}
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public PolozkaObdobiBezneMinuleRadekType[] PolozkaA4 {
			get {
				return this.polozkaA4Field;
			}
			set {
				this.polozkaA4Field = value;
			}
		}
		
		public PolozkaTextType PolozkaA5 {
			get {
				return this.polozkaA5Field;
			}
			set {
				this.polozkaA5Field = value;
			}
		}
		
		public PolozkaTextType PolozkaA6 {
			get {
				return this.polozkaA6Field;
			}
			set {
				this.polozkaA6Field = value;
			}
		}
	}
	
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
	public class UcetniZaverkaPrilohaCastB {
		private PolozkaTextType polozkaB1Field;
		
		private PolozkaTextType polozkaB2Field;
		
		private PolozkaHodnotaTextType polozkaB3Field;
		
		public PolozkaTextType PolozkaB1 {
			get {
				return this.polozkaB1Field;
			}
			set {
				this.polozkaB1Field = value;
			}
		}
		
		public PolozkaTextType PolozkaB2 {
			get {
				return this.polozkaB2Field;
			}
			set {
				this.polozkaB2Field = value;
			}
		}
		
		public PolozkaHodnotaTextType PolozkaB3 {
			get {
				return this.polozkaB3Field;
			}
			set {
				this.polozkaB3Field = value;
			}
		}
	}
	
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
	public class UcetniZaverkaPrilohaCastD {
		
		private PolozkaHodnotaTextType polozkaD1Field;
		
		private PolozkaDHodnotaType polozkaD2Field;
		
		private PolozkaDHodnotaType polozkaD3Field;
		
		private PolozkaDHodnotaType polozkaD4Field;
		
		private PolozkaDHodnotaType polozkaD5Field;

		private PolozkaDHodnotaType polozkaD6Field;

		private PolozkaHodnotaTextType polozkaD7Field;

		public PolozkaHodnotaTextType PolozkaD1 {
			get {
				return this.polozkaD1Field;
			}
			set {
				this.polozkaD1Field = value;
			}
		}
		
		public PolozkaDHodnotaType PolozkaD2 {
			get {
				return this.polozkaD2Field;
			}
			set {
				this.polozkaD2Field = value;
			}
		}
		
		public PolozkaDHodnotaType PolozkaD3 {
			get {
				return this.polozkaD3Field;
			}
			set {
				this.polozkaD3Field = value;
			}
		}
		
		public PolozkaDHodnotaType PolozkaD4 {
			get {
				return this.polozkaD4Field;
			}
			set {
				this.polozkaD4Field = value;
			}
		}
		
		public PolozkaDHodnotaType PolozkaD5 {
			get {
				return this.polozkaD5Field;
			}
			set {
				this.polozkaD5Field = value;
			}
		}
		
		public PolozkaDHodnotaType PolozkaD6 {
			get {
				return this.polozkaD6Field;
			}
			set {
				this.polozkaD6Field = value;
			}
		}
		
		public PolozkaHodnotaTextType PolozkaD7 {
			get {
				return this.polozkaD7Field;
			}
			set {
				this.polozkaD7Field = value;
			}
		}
	}
	
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
	public class UcetniZaverkaPrilohaCastE {
		
		private PolozkaETypeRadek[] polozkaE1Field;
		
		private PolozkaETypeRadek[] polozkaE2Field;
		
		private PolozkaETypeRadek[] polozkaE3Field;
		
		private PolozkaETypeRadek[] polozkaE4Field;
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public PolozkaETypeRadek[] PolozkaE1 {
			get {
				return this.polozkaE1Field;
			}
			set {
				this.polozkaE1Field = value;
			}
		}
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public PolozkaETypeRadek[] PolozkaE2 {
			get {
				return this.polozkaE2Field;
			}
			set {
				this.polozkaE2Field = value;
			}
		}
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public PolozkaETypeRadek[] PolozkaE3 {
			get {
				return this.polozkaE3Field;
			}
			set {
				this.polozkaE3Field = value;
			}
		}
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public PolozkaETypeRadek[] PolozkaE4 {
			get {
				return this.polozkaE4Field;
			}
			set {
				this.polozkaE4Field = value;
			}
		}
	}
	
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
	public class PolozkaETypeRadek {
		
		private PolozkaVykazUcetniType polozkaSouvisejiciField;
		
		private DokumentObsahType komentarField;
		
		private FinancniCastkaType castkaField;
		
		public PolozkaVykazUcetniType PolozkaSouvisejici {
			get {
				return this.polozkaSouvisejiciField;
			}
			set {
				this.polozkaSouvisejiciField = value;
			}
		}
		
		public DokumentObsahType Komentar {
			get {
				return this.komentarField;
			}
			set {
				this.komentarField = value;
			}
		}
		
		public FinancniCastkaType Castka {
			get {
				return this.castkaField;
			}
			set {
				this.castkaField = value;
			}
		}
	}
	
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
	public class UcetniZaverkaPrilohaRadek {
		
		private PolozkaVykazUcetniType polozkaCisloField;
		
		private FinancniCastkaType obdobiBezneBruttoField;
		
		private FinancniCastkaType obdobiBezneKorekceField;
		
		private FinancniCastkaType obdobiBezneNettoField;
		
		private FinancniCastkaType obdobiMinuleField;
		
		public PolozkaVykazUcetniType PolozkaCislo {
			get {
				return this.polozkaCisloField;
			}
			set {
				this.polozkaCisloField = value;
			}
		}
		
		public FinancniCastkaType ObdobiBezneBrutto {
			get {
				return this.obdobiBezneBruttoField;
			}
			set {
				this.obdobiBezneBruttoField = value;
			}
		}
		
		public FinancniCastkaType ObdobiBezneKorekce {
			get {
				return this.obdobiBezneKorekceField;
			}
			set {
				this.obdobiBezneKorekceField = value;
			}
		}
		
		public FinancniCastkaType ObdobiBezneNetto {
			get {
				return this.obdobiBezneNettoField;
			}
			set {
				this.obdobiBezneNettoField = value;
			}
		}
		
		public FinancniCastkaType ObdobiMinule {
			get {
				return this.obdobiMinuleField;
			}
			set {
				this.obdobiMinuleField = value;
			}
		}
	}
	
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
	public class UcetniZaverkaPrilohaRadek1 {
		
		private PolozkaVykazUcetniType polozkaCisloField;
		
		private FinancniCastkaType obdobiBezneBruttoField;
		
		private FinancniCastkaType obdobiBezneKorekceField;
		
		private FinancniCastkaType obdobiBezneNettoField;
		
		private FinancniCastkaType obdobiMinuleField;
		
		public PolozkaVykazUcetniType PolozkaCislo {
			get {
				return this.polozkaCisloField;
			}
			set {
				this.polozkaCisloField = value;
			}
		}
		
		public FinancniCastkaType ObdobiBezneBrutto {
			get {
				return this.obdobiBezneBruttoField;
			}
			set {
				this.obdobiBezneBruttoField = value;
			}
		}
		
		public FinancniCastkaType ObdobiBezneKorekce {
			get {
				return this.obdobiBezneKorekceField;
			}
			set {
				this.obdobiBezneKorekceField = value;
			}
		}
		
		public FinancniCastkaType ObdobiBezneNetto {
			get {
				return this.obdobiBezneNettoField;
			}
			set {
				this.obdobiBezneNettoField = value;
			}
		}
		
		public FinancniCastkaType ObdobiMinule {
			get {
				return this.obdobiMinuleField;
			}
			set {
				this.obdobiMinuleField = value;
			}
		}
	}
	
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
	public class UcetniZaverkaPrilohaGarancePoskytnute {
		
		private GaranceRadekType[] garanceJednorazoveField;
		
		private GaranceRadekType[] garanceOstatniField;
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public GaranceRadekType[] GaranceJednorazove {
			get {
				return this.garanceJednorazoveField;
			}
			set {
				this.garanceJednorazoveField = value;
			}
		}
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public GaranceRadekType[] GaranceOstatni {
			get {
				return this.garanceOstatniField;
			}
			set {
				this.garanceOstatniField = value;
			}
		}
	}
	
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
	public class UcetniZaverkaPrilohaVyhlaska503 {
		private VykazUcetniHlavickaType vykazHlavickaField;
		
		private UcetniZaverkaPrilohaVyhlaska503CastA castAField;
		
		private UcetniZaverkaPrilohaVyhlaska503CastE castEField;
		
		public VykazUcetniHlavickaType VykazHlavicka {
			get {
				return this.vykazHlavickaField;
			}
			set {
				this.vykazHlavickaField = value;
			}
		}
		
		public UcetniZaverkaPrilohaVyhlaska503CastA CastA {
			get {
				return this.castAField;
			}
			set {
				this.castAField = value;
			}
		}
		
		public UcetniZaverkaPrilohaVyhlaska503CastE CastE {
			get {
				return this.castEField;
			}
			set {
				this.castEField = value;
			}
		}
	}
	
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
	public class UcetniZaverkaPrilohaVyhlaska503CastA {
		
		private DokumentObsahType1 polozkaA1Field;
		
		private DokumentObsahType1 polozkaA2Field;
		
		private DokumentObsahType1 polozkaA3Field;
		
		private UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA4 polozkaA4Field;
		
		private DokumentObsahType1 polozkaA5Field;
		
		private DokumentObsahType1 polozkaA6Field;
		
		private PolozkaHodnotaTextType1 polozkaA7Field;
		
		private DokumentObsahType1 polozkaA8Field;
		
		public DokumentObsahType1 PolozkaA1 {
			get {
				return this.polozkaA1Field;
			}
			set {
				this.polozkaA1Field = value;
			}
		}
		
		public DokumentObsahType1 PolozkaA2 {
			get {
				return this.polozkaA2Field;
			}
			set {
				this.polozkaA2Field = value;
			}
		}
		
		public DokumentObsahType1 PolozkaA3 {
			get {
				return this.polozkaA3Field;
			}
			set {
				this.polozkaA3Field = value;
			}
		}
		
		public UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA4 PolozkaA4 {
			get {
				return this.polozkaA4Field;
			}
			set {
				this.polozkaA4Field = value;
			}
		}
		
		public DokumentObsahType1 PolozkaA5 {
			get {
				return this.polozkaA5Field;
			}
			set {
				this.polozkaA5Field = value;
			}
		}
		
		public DokumentObsahType1 PolozkaA6 {
			get {
				return this.polozkaA6Field;
			}
			set {
				this.polozkaA6Field = value;
			}
		}
		
		public PolozkaHodnotaTextType1 PolozkaA7 {
			get {
				return this.polozkaA7Field;
			}
			set {
				this.polozkaA7Field = value;
			}
		}
		
		public DokumentObsahType1 PolozkaA8 {
			get {
				return this.polozkaA8Field;
			}
			set {
				this.polozkaA8Field = value;
			}
		}
	}
	
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
	public class UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA4 {
		
		private polozkaA4Type obdobiBezneField;
		
		private polozkaA4Type obdobiMinuleField;
		
		public polozkaA4Type ObdobiBezne {
			get {
				return this.obdobiBezneField;
			}
			set {
				this.obdobiBezneField = value;
			}
		}
		
		public polozkaA4Type ObdobiMinule {
			get {
				return this.obdobiMinuleField;
			}
			set {
				this.obdobiMinuleField = value;
			}
		}
	}
	
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
	public class UcetniZaverkaPrilohaVyhlaska503CastE {
		
		private polozkaETypeRadek[] polozkaE1Field;
		
		private polozkaETypeRadek[] polozkaE2Field;
		
		private polozkaETypeRadek[] polozkaE3Field;
		
		private polozkaETypeRadek[] polozkaE4Field;
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public polozkaETypeRadek[] PolozkaE1 {
			get {
				return this.polozkaE1Field;
			}
			set {
				this.polozkaE1Field = value;
			}
		}
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public polozkaETypeRadek[] PolozkaE2 {
			get {
				return this.polozkaE2Field;
			}
			set {
				this.polozkaE2Field = value;
			}
		}
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public polozkaETypeRadek[] PolozkaE3 {
			get {
				return this.polozkaE3Field;
			}
			set {
				this.polozkaE3Field = value;
			}
		}
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public polozkaETypeRadek[] PolozkaE4 {
			get {
				return this.polozkaE4Field;
			}
			set {
				this.polozkaE4Field = value;
			}
		}
	}
	
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
	public class polozkaETypeRadek {
		
		private DokumentObsahType1 komentarField;
		
		private TextType polozkaSouvisejiciField;
		
		public DokumentObsahType1 Komentar {
			get {
				return this.komentarField;
			}
			set {
				this.komentarField = value;
			}
		}
		
		public TextType PolozkaSouvisejici {
			get {
				return this.polozkaSouvisejiciField;
			}
			set {
				this.polozkaSouvisejiciField = value;
			}
		}
	}
	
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
		
		public SubjektICOType SubjektICO {
			get {
				return this.subjektICOField;
			}
			set {
				this.subjektICOField = value;
			}
		}
		
		public UpominkaTypType UpominkaTyp {
			get {
				return this.upominkaTypField;
			}
			set {
				this.upominkaTypField = value;
			}
		}
		
		public DruhReportuType VykazTyp {
			get {
				return this.vykazTypField;
			}
			set {
				this.vykazTypField = value;
			}
		}
		
		public DatumVykazType DatumVykaz {
			get {
				return this.datumVykazField;
			}
			set {
				this.datumVykazField = value;
			}
		}
		
		public DatumXMLOmezenyRozsahType DatumOdeslaniZmeskany {
			get {
				return this.datumOdeslaniZmeskanyField;
			}
			set {
				this.datumOdeslaniZmeskanyField = value;
			}
		}
		
		public DatumXMLOmezenyRozsahType DatumOdeslaniNovy {
			get {
				return this.datumOdeslaniNovyField;
			}
			set {
				this.datumOdeslaniNovyField = value;
			}
		}
		
		public DatumXMLOmezenyRozsahType DatumOdeslaniUpominky {
			get {
				return this.datumOdeslaniUpominkyField;
			}
			set {
				this.datumOdeslaniUpominkyField = value;
			}
		}
		
		public TextType Popis {
			get {
				return this.popisField;
			}
			set {
				this.popisField = value;
			}
		}
	}
	
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1")]
	public class UpominkaTypType : IdentifikatorType {
	}
	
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
		
		public VykazUcetniHlavickaType VykazHlavicka {
			get {
				return this.vykazHlavickaField;
			}
			set {
				this.vykazHlavickaField = value;
			}
		}
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public RadekType[] Naklady {
			get {
				return this.nakladyField;
			}
			set {
				this.nakladyField = value;
			}
		}
		
		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public RadekType[] Vynosy {
			get {
				return this.vynosyField;
			}
			set {
				this.vynosyField = value;
			}
		}
		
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
	
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")]
	public class VykazZiskuAztratVyhlaska503 {
		private VykazUcetniHlavickaType vykazHlavickaField;

		private RadekType1[] ucetTechnickyField;

		private RadekType1[] ucetNetechnickyField;
		
		public VykazUcetniHlavickaType VykazHlavicka {
			get {
				return this.vykazHlavickaField;
			}
			set {
				this.vykazHlavickaField = value;
			}
		}

		[System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable=false)]
		public RadekType1[] UcetTechnicky {
			get {
				return this.ucetTechnickyField;
			}
			set {
				this.ucetTechnickyField = value;
			}
		}
		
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
