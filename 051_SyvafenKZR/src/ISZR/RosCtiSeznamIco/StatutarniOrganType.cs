using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;
using Syvafen.KZR.ISZR.Services.Interfaces;

namespace Syvafen.KZR.ISZR.RosCtiSeznamIco
{
	[GeneratedCode("System.Xml", "4.8.4084.0")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace = "urn:cz:isvs:ros:schemas:RosTypy:v2")]
	[XmlInclude(typeof(StatutarniOrganStavType))]
	[XmlInclude(typeof(StatutarniOrganResponseType))]
	[XmlInclude(typeof(StatutarniOrganStatusType))]
	public class StatutarniOrganType : IStatutarniOrganType
	{
		[XmlElement("FyzickaOsoba", typeof(FoType))]
		[XmlElement("NazevAdresa", typeof(NazevAdresaType))]
		[XmlElement("OsobaIco", typeof(int))]
		public object Item { get; set; }
	}
}
