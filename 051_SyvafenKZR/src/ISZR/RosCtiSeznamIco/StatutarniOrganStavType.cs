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
	[XmlType(Namespace = "urn:cz:isvs:ros:schemas:RosEditaceTypy:v1")]
	[XmlInclude(typeof(StatutarniOrganResponseType))]
	public class StatutarniOrganStavType : StatutarniOrganType, IStatutarniOrganStavType
	{
		Syvafen.KZR.ISZR.StatutarniOrganStavTypeStav IStatutarniOrganStavType.stav
		{
			get { return (Syvafen.KZR.ISZR.StatutarniOrganStavTypeStav)stav; }
			set { stav = (StatutarniOrganStavTypeStav)value; }
		}

		[XmlAttribute]
		public StatutarniOrganStavTypeStav stav { get; set; }

		[XmlIgnore]
		public bool stavSpecified { get; set; }
	}
}
