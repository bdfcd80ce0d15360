using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;

namespace Syvafen.KZR.ISZR.RosCtiSeznamIco
{
	[GeneratedCode("System.Xml", "4.8.4084.0")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace = "urn:cz:isvs:ruian:schemas:CtiAdresa:v1")]
	public class AdresaPolozkovaType
	{
		public int OkresKod { get; set; }

		[XmlIgnore]
		public bool OkresKodSpecified { get; set; }

		public string OkresNazev { get; set; }

		public int ObecKod { get; set; }

		[XmlIgnore]
		public bool ObecKodSpecified { get; set; }

		public string ObecNazev { get; set; }

		public int CastObceKod { get; set; }

		[XmlIgnore]
		public bool CastObceKodSpecified { get; set; }

		public string CastObceNazev { get; set; }

		public int UliceKod { get; set; }

		[XmlIgnore]
		public bool UliceKodSpecified { get; set; }

		public string UliceNazev { get; set; }

		public int PostaKod { get; set; }

		[XmlIgnore]
		public bool PostaKodSpecified { get; set; }

		public string PostaNazev { get; set; }

		public int StavebniObjektKod { get; set; }

		[XmlIgnore]
		public bool StavebniObjektKodSpecified { get; set; }

		public int AdresniMistoKod { get; set; }

		[XmlIgnore]
		public bool AdresniMistoKodSpecified { get; set; }

		public int TypCislaDomovnihoKod { get; set; }

		[XmlIgnore]
		public bool TypCislaDomovnihoKodSpecified { get; set; }

		public int CisloDomovni { get; set; }

		[XmlIgnore]
		public bool CisloDomovniSpecified { get; set; }

		public int CisloOrientacni { get; set; }

		[XmlIgnore]
		public bool CisloOrientacniSpecified { get; set; }

		public string CisloOrientacniPismeno { get; set; }

		public int MopKod { get; set; }

		[XmlIgnore]
		public bool MopKodSpecified { get; set; }

		public string MopNazev { get; set; }
	}
}
