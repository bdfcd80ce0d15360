using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml;
using System.Xml.Serialization;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon
{
	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:CommonTypes:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class RozsireniStructure
	{
		private XmlElement[] anyField;

		private string objektIDField;

		/// <remarks/>
		[XmlAnyElement]
		public XmlElement[] Any
		{
			get
			{
				return anyField;
			}
			set
			{
				anyField = value;
			}
		}

		/// <remarks/>
		[XmlAttribute(DataType = "token")]
		public string objektID
		{
			get
			{
				return objektIDField;
			}
			set
			{
				objektIDField = value;
			}
		}
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:CommonTypes:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class BankaUcetStructure
	{
		private IdentifikatorType itemField;

		private object item1Field;

		private RozsireniStructure rozsireniField;

		private string objektIDField;

		/// <remarks/>
		[XmlElement("UcetCislo", typeof(UcetCisloType))]
		[XmlElement("UcetIBANcislo", typeof(UcetIBANcisloType))]
		public IdentifikatorType Item
		{
			get
			{
				return itemField;
			}
			set
			{
				itemField = value;
			}
		}

		/// <remarks/>
		[XmlElement("BankaKod", typeof(BankaKodType))]
		[XmlElement("BankaSWIFTkod", typeof(BankaSWIFTkodType))]
		public object Item1
		{
			get
			{
				return item1Field;
			}
			set
			{
				item1Field = value;
			}
		}

		/// <remarks/>
		public RozsireniStructure Rozsireni
		{
			get
			{
				return rozsireniField;
			}
			set
			{
				rozsireniField = value;
			}
		}

		/// <remarks/>
		[XmlAttribute(DataType = "token")]
		public string objektID
		{
			get
			{
				return objektIDField;
			}
			set
			{
				objektIDField = value;
			}
		}
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:CommonTypes:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class UcetCisloType : IdentifikatorType
	{
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:CommonTypes:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class UcetIBANcisloType : IdentifikatorType
	{
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:CommonTypes:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class BankaSWIFTkodType : IdentifikatorType
	{
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:PenezniToky:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class KapitalVlastniRadekType
	{
		private PolozkaVykazUcetniType polozkaCisloField;

		private FinancniCastkaType obdobiMinuleField;

		private FinancniCastkaType stavZvyseniField;

		private FinancniCastkaType stavSnizeniField;

		private FinancniCastkaType obdobiBezneField;

		/// <remarks/>
		public PolozkaVykazUcetniType PolozkaCislo
		{
			get
			{
				return polozkaCisloField;
			}
			set
			{
				polozkaCisloField = value;
			}
		}

		/// <remarks/>
		public FinancniCastkaType ObdobiMinule
		{
			get
			{
				return obdobiMinuleField;
			}
			set
			{
				obdobiMinuleField = value;
			}
		}

		/// <remarks/>
		public FinancniCastkaType StavZvyseni
		{
			get
			{
				return stavZvyseniField;
			}
			set
			{
				stavZvyseniField = value;
			}
		}

		/// <remarks/>
		public FinancniCastkaType StavSnizeni
		{
			get
			{
				return stavSnizeniField;
			}
			set
			{
				stavSnizeniField = value;
			}
		}

		/// <remarks/>
		public FinancniCastkaType ObdobiBezne
		{
			get
			{
				return obdobiBezneField;
			}
			set
			{
				obdobiBezneField = value;
			}
		}
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:PenezniToky:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class PenezniTokyRadekType
	{
		private PolozkaVykazUcetniType polozkaCisloField;

		private FinancniCastkaType obdobiBezneField;

		/// <remarks/>
		public PolozkaVykazUcetniType PolozkaCislo
		{
			get
			{
				return polozkaCisloField;
			}
			set
			{
				polozkaCisloField = value;
			}
		}

		/// <remarks/>
		public FinancniCastkaType ObdobiBezne
		{
			get
			{
				return obdobiBezneField;
			}
			set
			{
				obdobiBezneField = value;
			}
		}
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:VykazZiskuAztrat:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class RadekType
	{
		private PolozkaVykazUcetniType polozkaCisloField;

		private FinancniCastkaType obdobiBezneCinnostHlavniField;

		private FinancniCastkaType obdobiBezneCinnostHospodarskaField;

		private FinancniCastkaType obdobiMinuleCinnostHlavniField;

		private FinancniCastkaType obdobiMinuleCinnostHospodarskaField;

		/// <remarks/>
		public PolozkaVykazUcetniType PolozkaCislo
		{
			get
			{
				return polozkaCisloField;
			}
			set
			{
				polozkaCisloField = value;
			}
		}

		/// <remarks/>
		public FinancniCastkaType ObdobiBezneCinnostHlavni
		{
			get
			{
				return obdobiBezneCinnostHlavniField;
			}
			set
			{
				obdobiBezneCinnostHlavniField = value;
			}
		}

		/// <remarks/>
		public FinancniCastkaType ObdobiBezneCinnostHospodarska
		{
			get
			{
				return obdobiBezneCinnostHospodarskaField;
			}
			set
			{
				obdobiBezneCinnostHospodarskaField = value;
			}
		}

		/// <remarks/>
		public FinancniCastkaType ObdobiMinuleCinnostHlavni
		{
			get
			{
				return obdobiMinuleCinnostHlavniField;
			}
			set
			{
				obdobiMinuleCinnostHlavniField = value;
			}
		}

		/// <remarks/>
		public FinancniCastkaType ObdobiMinuleCinnostHospodarska
		{
			get
			{
				return obdobiMinuleCinnostHospodarskaField;
			}
			set
			{
				obdobiMinuleCinnostHospodarskaField = value;
			}
		}
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:Rozvaha:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class RadekPasivaType
	{
		private PolozkaVykazUcetniType polozkaCisloField;

		private FinancniCastkaType obdobiBezneField;

		private FinancniCastkaType obdobiMinuleField;

		/// <remarks/>
		public PolozkaVykazUcetniType PolozkaCislo
		{
			get
			{
				return polozkaCisloField;
			}
			set
			{
				polozkaCisloField = value;
			}
		}

		/// <remarks/>
		public FinancniCastkaType ObdobiBezne
		{
			get
			{
				return obdobiBezneField;
			}
			set
			{
				obdobiBezneField = value;
			}
		}

		/// <remarks/>
		public FinancniCastkaType ObdobiMinule
		{
			get
			{
				return obdobiMinuleField;
			}
			set
			{
				obdobiMinuleField = value;
			}
		}
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:Rozvaha:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class RadekAktivaType
	{
		private PolozkaVykazUcetniType polozkaCisloField;

		private FinancniCastkaType obdobiBezneBruttoField;

		private FinancniCastkaType obdobiBezneNettoField;

		private FinancniCastkaType obdobiBezneKorekceField;

		private FinancniCastkaType obdobiMinuleField;

		/// <remarks/>
		public PolozkaVykazUcetniType PolozkaCislo
		{
			get
			{
				return polozkaCisloField;
			}
			set
			{
				polozkaCisloField = value;
			}
		}

		/// <remarks/>
		public FinancniCastkaType ObdobiBezneBrutto
		{
			get
			{
				return obdobiBezneBruttoField;
			}
			set
			{
				obdobiBezneBruttoField = value;
			}
		}

		/// <remarks/>
		public FinancniCastkaType ObdobiBezneNetto
		{
			get
			{
				return obdobiBezneNettoField;
			}
			set
			{
				obdobiBezneNettoField = value;
			}
		}

		/// <remarks/>
		public FinancniCastkaType ObdobiBezneKorekce
		{
			get
			{
				return obdobiBezneKorekceField;
			}
			set
			{
				obdobiBezneKorekceField = value;
			}
		}

		/// <remarks/>
		public FinancniCastkaType ObdobiMinule
		{
			get
			{
				return obdobiMinuleField;
			}
			set
			{
				obdobiMinuleField = value;
			}
		}
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class OsobaOdpovednaType
	{
		private OsobaKontaktniJmenoType osobaKontaktniJmenoField;

		private EmailType osobaKontaktniEmailField;

		private FaxTelefonCisloType osobaKontaktniTelefonField;

		/// <remarks/>
		public OsobaKontaktniJmenoType OsobaKontaktniJmeno
		{
			get
			{
				return osobaKontaktniJmenoField;
			}
			set
			{
				osobaKontaktniJmenoField = value;
			}
		}

		/// <remarks/>
		public EmailType OsobaKontaktniEmail
		{
			get
			{
				return osobaKontaktniEmailField;
			}
			set
			{
				osobaKontaktniEmailField = value;
			}
		}

		/// <remarks/>
		public FaxTelefonCisloType OsobaKontaktniTelefon
		{
			get
			{
				return osobaKontaktniTelefonField;
			}
			set
			{
				osobaKontaktniTelefonField = value;
			}
		}
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:CommonTypes:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class EmailType : IdentifikatorType
	{
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:CommonTypes:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class FaxTelefonCisloType : IdentifikatorType
	{
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class OsobaKontaktniType
	{
		private OsobaKontaktniJmenoType osobaKontaktniJmenoField;

		private EmailType osobaKontaktniEmailField;

		private FaxTelefonCisloType osobaKontaktniTelefonField;

		/// <remarks/>
		public OsobaKontaktniJmenoType OsobaKontaktniJmeno
		{
			get
			{
				return osobaKontaktniJmenoField;
			}
			set
			{
				osobaKontaktniJmenoField = value;
			}
		}

		/// <remarks/>
		public EmailType OsobaKontaktniEmail
		{
			get
			{
				return osobaKontaktniEmailField;
			}
			set
			{
				osobaKontaktniEmailField = value;
			}
		}

		/// <remarks/>
		public FaxTelefonCisloType OsobaKontaktniTelefon
		{
			get
			{
				return osobaKontaktniTelefonField;
			}
			set
			{
				osobaKontaktniTelefonField = value;
			}
		}
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlInclude(typeof(VykazUcetStatniZaverecnyHlavickaType))]
	[XmlInclude(typeof(VykazKonsolidacniHlavickaType))]
	[XmlInclude(typeof(VykazFin212M2026HlavickaType))]
	[XmlInclude(typeof(VykazUcetniHlavickaType))]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class VykazHlavickaType
	{
		private SubjektICOType subjektICOField;

		private KapitolaType1 kapitolaField;

		private DatumSestaveniType datumSestaveniField;

		private DatumVykazType datumVykazField;

		private FinancniCastkaRadType financniCastkaRadField;

		private MenaKodVycetType financniCastkaMenaField;

		/// <remarks/>
		[XmlElement(Namespace = "urn:cz:isvs:micr:schemas:BusinessTypes:v2")]
		public SubjektICOType SubjektICO
		{
			get
			{
				return subjektICOField;
			}
			set
			{
				subjektICOField = value;
			}
		}

		/// <remarks/>
		public KapitolaType1 Kapitola
		{
			get
			{
				return kapitolaField;
			}
			set
			{
				kapitolaField = value;
			}
		}

		/// <remarks/>
		public DatumSestaveniType DatumSestaveni
		{
			get
			{
				return datumSestaveniField;
			}
			set
			{
				datumSestaveniField = value;
			}
		}

		/// <remarks/>
		public DatumVykazType DatumVykaz
		{
			get
			{
				return datumVykazField;
			}
			set
			{
				datumVykazField = value;
			}
		}

		/// <remarks/>
		public FinancniCastkaRadType FinancniCastkaRad
		{
			get
			{
				return financniCastkaRadField;
			}
			set
			{
				financniCastkaRadField = value;
			}
		}

		/// <remarks/>
		public MenaKodVycetType FinancniCastkaMena
		{
			get
			{
				return financniCastkaMenaField;
			}
			set
			{
				financniCastkaMenaField = value;
			}
		}
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class VykazUcetStatniZaverecnyHlavickaType : VykazHlavickaType
	{
		private OsobaOdpovednaType osobaVyplnujiciField;

		private OsobaOdpovednaType osobaKontrolujiciField;

		/// <remarks/>
		public OsobaOdpovednaType OsobaVyplnujici
		{
			get
			{
				return osobaVyplnujiciField;
			}
			set
			{
				osobaVyplnujiciField = value;
			}
		}

		/// <remarks/>
		public OsobaOdpovednaType OsobaKontrolujici
		{
			get
			{
				return osobaKontrolujiciField;
			}
			set
			{
				osobaKontrolujiciField = value;
			}
		}
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlInclude(typeof(VykazFin212M2026HlavickaType))]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class VykazKonsolidacniHlavickaType : VykazHlavickaType
	{
		private OsobaKontaktniType osobaKontaktniField;

		/// <remarks/>
		public OsobaKontaktniType OsobaKontaktni
		{
			get
			{
				return osobaKontaktniField;
			}
			set
			{
				osobaKontaktniField = value;
			}
		}
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:Fin_2_12_m2026:v56")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class VykazFin212M2026HlavickaType : VykazKonsolidacniHlavickaType
	{
		private OsobaKontaktniType osobaKontaktniRozpocetField;

		/// <remarks/>
		[XmlElement(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
		public OsobaKontaktniType OsobaKontaktniRozpocet
		{
			get
			{
				return osobaKontaktniRozpocetField;
			}
			set
			{
				osobaKontaktniRozpocetField = value;
			}
		}
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:isvs:micr:schemas:StatementTypes:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class VykazUcetniHlavickaType : VykazHlavickaType
	{
		private OsobaKontaktniType osobaKontaktniField;

		/// <remarks/>
		public OsobaKontaktniType OsobaKontaktni
		{
			get
			{
				return osobaKontaktniField;
			}
			set
			{
				osobaKontaktniField = value;
			}
		}
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(Namespace = "urn:cz:mfcr:iissp:schemas:Cus:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class MessageBodyType
	{
		private object itemField;

		/// <remarks/>
		[XmlElement("VykazFin112SF", typeof(VykazFin112SF), Namespace = "urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
		[XmlElement("VykazFin212M2026", typeof(VykazFin212M2026), Namespace = "urn:cz:isvs:micr:schemas:Fin_2_12_m2026:v56")]
		[XmlElement("VykazFin212M", typeof(VykazFin212M), Namespace = "urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")]
		[XmlElement("VykazFin104OSS", typeof(VykazFin104OSS), Namespace = "urn:cz:isvs:micr:schemas:Fin_REF:v1")]
		[XmlElement("VykazFinSPO", typeof(VykazFinSPO), Namespace = "urn:cz:isvs:micr:schemas:Fin_SPO:v1")]
		[XmlElement("VykazFinSPORIS", typeof(VykazFinSPORIS), Namespace = "urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")]
		[XmlElement("GarancePoskytnute", typeof(GarancePoskytnute), Namespace = "urn:cz:isvs:micr:schemas:GarancePoskytnute:v1")]
		[XmlElement("VykazPAPDetailP10", typeof(VykazPAPDetailP10), Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast10:v1")]
		[XmlElement("VykazPAPDetailP11", typeof(VykazPAPDetailP11), Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast11:v1")]
		[XmlElement("VykazPAPDetailP12", typeof(VykazPAPDetailP12), Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast12:v1")]
		[XmlElement("VykazPAPDetailP13", typeof(VykazPAPDetailP13), Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast13:v1")]
		[XmlElement("VykazPAPDetailP14", typeof(VykazPAPDetailP14), Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast14:v1")]
		[XmlElement("VykazPAPDetailP15", typeof(VykazPAPDetailP15), Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast15:v1")]
		[XmlElement("VykazPAPDetailP16", typeof(VykazPAPDetailP16), Namespace = "urn:cz:isvs:micr:schemas:PAP:Cast16:v1")]
		[XmlElement("VykazPAPSouhrn", typeof(VykazPAPSouhrn), Namespace = "urn:cz:isvs:micr:schemas:PAP:Prehled:v1")]
		[XmlElement("VykazPKPCast1", typeof(VykazPKPCast1), Namespace = "urn:cz:isvs:micr:schemas:PKP:Cast1:v1")]
		[XmlElement("VykazPKPCast2", typeof(VykazPKPCast2), Namespace = "urn:cz:isvs:micr:schemas:PKP:Cast2:v1")]
		[XmlElement("VykazPKPCast3", typeof(VykazPKPCast3), Namespace = "urn:cz:isvs:micr:schemas:PKP:Cast3:v1")]
		[XmlElement("VykazPKPCast4", typeof(VykazPKPCast4), Namespace = "urn:cz:isvs:micr:schemas:PKP:Cast4:v1")]
		[XmlElement("VykazPKPCast5", typeof(VykazPKPCast5), Namespace = "urn:cz:isvs:micr:schemas:PKP:Cast5:v1")]
		[XmlElement("VykazPKPCast6", typeof(VykazPKPCast6), Namespace = "urn:cz:isvs:micr:schemas:PKP:Cast6:v1")]
		[XmlElement("VykazPKZ", typeof(VykazPKZ), Namespace = "urn:cz:isvs:micr:schemas:PKZ:v1")]
		[XmlElement("ZadankaPKZ", typeof(ZadankaPKZ), Namespace = "urn:cz:isvs:micr:schemas:PKZ:v1")]
		[XmlElement("PenezniPrijmyVydaje", typeof(PenezniPrijmyVydaje), Namespace = "urn:cz:isvs:micr:schemas:PenezniPrijmyVydaje:v1")]
		[XmlElement("PenezniTokyVlastniKapital", typeof(PenezniTokyVlastniKapital), Namespace = "urn:cz:isvs:micr:schemas:PenezniToky:v1")]
		[XmlElement("PenezniTokyVyhlaska503", typeof(PenezniTokyVyhlaska503), Namespace = "urn:cz:isvs:micr:schemas:PenezniTokyVyhlaska503:v1")]
		[XmlElement("VykazTransferyPoskytnute", typeof(VykazTransferyPoskytnute), Namespace = "urn:cz:isvs:micr:schemas:PoskytnuteTransfery:v1")]
		[XmlElement("VykazPrehledUveru", typeof(VykazPrehledUveru), Namespace = "urn:cz:isvs:micr:schemas:PrehledUveru:v1")]
		[XmlElement("ProjektyPartnerstvi", typeof(ProjektyPartnerstvi), Namespace = "urn:cz:isvs:micr:schemas:ProjektyPartnerstvi:v1")]
		[XmlElement("Rozvaha", typeof(Rozvaha), Namespace = "urn:cz:isvs:micr:schemas:Rozvaha:v1")]
		[XmlElement("RozvahaVyhlaska503", typeof(RozvahaVyhlaska503), Namespace = "urn:cz:isvs:micr:schemas:RozvahaVyhlaska503:v1")]
		[XmlElement("SchvalovaniUZ", typeof(SchvalovaniUZ), Namespace = "urn:cz:isvs:micr:schemas:SchvalovaniUZ:v1")]
		[XmlElement("MajetekDisponibilniSoupis", typeof(MajetekDisponibilniSoupis), Namespace = "urn:cz:isvs:micr:schemas:SoupisDisponibilnihoMajetku:v1")]
		[XmlElement("ProstredkyPenezniSoupis", typeof(ProstredkyPenezniSoupis), Namespace = "urn:cz:isvs:micr:schemas:SoupisPeneznichProstredku:v1")]
		[XmlElement("UcetniZaverkaPriloha", typeof(UcetniZaverkaPriloha), Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")]
		[XmlElement("UcetniZaverkaPrilohaVyhlaska503", typeof(UcetniZaverkaPrilohaVyhlaska503), Namespace = "urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")]
		[XmlElement("UpominkaZaznamUcetni", typeof(UpominkaZaznamUcetni), Namespace = "urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1")]
		[XmlElement("VykazZiskuAztrat", typeof(VykazZiskuAztrat), Namespace = "urn:cz:isvs:micr:schemas:VykazZiskuAztrat:v1")]
		[XmlElement("VykazZiskuAztratVyhlaska503", typeof(VykazZiskuAztratVyhlaska503), Namespace = "urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")]
		[XmlElement("VykazVysvetleniSkutecnosti", typeof(VykazVysvetleniSkutecnosti), Namespace = "urn:cz:isvs:micr:schemas:VysvetleniSkutecnosti:v1")]
		[XmlElement("VykazZAM104", typeof(VykazZAM104), Namespace = "urn:cz:isvs:micr:schemas:ZAM_1_04:v1")]
		[XmlElement("Informace", typeof(InformaceType))]
		[XmlElement("Pozadavek", typeof(PozadavekType))]
		[XmlElement("SeznamUJDKCS", typeof(SeznamUJDKCS), Namespace = "urn:cz:mfcr:iissp:schemas:SeznamUJDKCS:v1")]
		public object Item
		{
			get
			{
				return itemField;
			}
			set
			{
				itemField = value;
			}
		}
	}

	/// <remarks/>
	[GeneratedCode("System.Xml", "4.8.9032.0")]
	[Serializable]
	[XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")]
	[DesignerCategory("code")]
	[DebuggerStepThrough]
	public class VykazFin112SF
	{
		private VykazHlavickaType vykazHlavickaField;

		private VykazFin112SFVykazRadek[] prijmyRozpoctoveField;

		private VykazFin112SFVykazRadek1[] vydajeRozpoctoveField;

		private VykazFin112SFVykazRadek2[] rekapitulacePrijmyVydajeField;

		private VykazFin112SFUctyBankovniStavyAObraty uctyBankovniStavyAObratyField;

		private TransferyPujckyPoskytnuteTypeVykazRadek[] transferyPujckyPoskytnuteField;

		/// <remarks/>
		public VykazHlavickaType VykazHlavicka
		{
			get
			{
				return vykazHlavickaField;
			}
			set
			{
				vykazHlavickaField = value;
			}
		}

		/// <remarks/>
		[XmlArrayItem("VykazRadek", IsNullable = false)]
		public VykazFin112SFVykazRadek[] PrijmyRozpoctove
		{
			get
			{
				return prijmyRozpoctoveField;
			}
			set
			{
				prijmyRozpoctoveField = value;
			}
		}

		/// <remarks/>
		[XmlArrayItem("VykazRadek", IsNullable = false)]
		public VykazFin112SFVykazRadek1[] VydajeRozpoctove
		{
			get
			{
				return vydajeRozpoctoveField;
			}
			set
			{
				vydajeRozpoctoveField = value;
			}
		}

		/// <remarks/>
		[XmlArrayItem("VykazRadek", IsNullable = false)]
		public VykazFin112SFVykazRadek2[] RekapitulacePrijmyVydaje
		{
			get
			{
				return rekapitulacePrijmyVydajeField;
			}
			set
			{
				rekapitulacePrijmyVydajeField = value;
			}
		}

		/// <remarks/>
		public VykazFin112SFUctyBankovniStavyAObraty UctyBankovniStavyAObraty
		{
			get
			{
				return uctyBankovniStavyAObratyField;
			}
			set
			{
				uctyBankovniStavyAObratyField = value;
			}
		}

		/// <remarks/>
		[XmlArrayItem("VykazRadek", IsNullable = false)]
		public TransferyPujckyPoskytnuteTypeVykazRadek[] TransferyPujckyPoskytnute
		{
			get
			{
				return transferyPujckyPoskytnuteField;
			}
			set
			{
				transferyPujckyPoskytnuteField = value;
			}
		}
	}
}
