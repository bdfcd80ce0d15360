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
	[XmlType(Namespace = "urn:cz:isvs:ros:schemas:RosDotazyData:v2")]
	public class RosCtiSeznamIcoDataType
	{
		public bool NacistProvozniUdaje { get; set; }

		[XmlElement("Ico")]
		public int[] Ico { get; set; }

		[XmlAttribute]
		public bool znepristupniLog { get; set; }

		[XmlIgnore]
		public bool znepristupniLogSpecified { get; set; }
	}
}
