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
	[XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobDotazyData:v1")]
	public class RobVypisSouhlasuPoskytnutiTretiOsobeDataResponseType : RobDotazyDataResponseType
	{
		[XmlElement("PoskytnutiTretiOsobe")]
		public PoskytnutiTretiOsobeType[] PoskytnutiTretiOsobe { get; set; }
	}
}
