using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml;
using System.Xml.Serialization;

namespace Syvafen.KZR.ISZR.RosCtiSeznamIco
{
	[GeneratedCode("System.Xml", "4.8.4084.0")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
	public class PoskytnutiJineOsobeType
	{
		public long IdSouhlasu { get; set; }

		[XmlIgnore]
		public bool IdSouhlasuSpecified { get; set; }

		public DateTime SouhlasCas { get; set; }

		[XmlIgnore]
		public bool SouhlasCasSpecified { get; set; }

		[XmlElement("AifoPoskytnuti", typeof(LokalniAifoType))]
		[XmlElement("IcoPoskytnuti", typeof(int))]
		[XmlElement("Jmeno", typeof(string))]
		[XmlElement("Nazev", typeof(string))]
		[XmlElement("Prijmeni", typeof(string))]
		[XmlChoiceIdentifier("ItemsElementName")]
		public object[] Items { get; set; }

		[XmlElement("ItemsElementName")]
		[XmlIgnore]
		public ItemsChoiceType[] ItemsElementName { get; set; }

		public string DatovaSchrankaPoskytnuti { get; set; }

		public long SeznamUdajuPoskytnuti { get; set; }

		[XmlIgnore]
		public bool SeznamUdajuPoskytnutiSpecified { get; set; }
	}
}
