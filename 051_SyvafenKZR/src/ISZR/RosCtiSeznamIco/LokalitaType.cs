using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;

namespace Syvafen.KZR.ISZR.RosCtiSeznamIco
{
	[GeneratedCode("System.Xml", "4.8.4084.0")]
	[Serializable]
	[DesignerCategory("code")]
	[XmlType(Namespace = "urn:cz:isvs:ruian:schemas:CtiProRob:v1")]
	[DebuggerStepThrough]
	public class LokalitaType
	{
		public int Kod { get; set; }

		public string Nazev { get; set; }

		[DefaultValue(TypAdresniLokalityType.OB)]
		[XmlAttribute]
		public TypAdresniLokalityType TypPrvku { get; set; }

		public LokalitaType()
		{
			TypPrvku = TypAdresniLokalityType.OB;
		}
	}
}
