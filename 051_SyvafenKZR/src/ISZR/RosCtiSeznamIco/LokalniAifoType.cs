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
	[XmlType(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
	[XmlInclude(typeof(LokalniAifoStavType))]
	public class LokalniAifoType
	{
		[XmlAttribute]
		public PrevodAifoStatusType prevodAifoStatus { get; set; }

		[XmlIgnore]
		public bool prevodAifoStatusSpecified { get; set; }

		[XmlAttribute]
		public bool stavOvereniAifo { get; set; }

		[XmlIgnore]
		public bool stavOvereniAifoSpecified { get; set; }

		[XmlText]
		public int Value { get; set; }
	}
}
