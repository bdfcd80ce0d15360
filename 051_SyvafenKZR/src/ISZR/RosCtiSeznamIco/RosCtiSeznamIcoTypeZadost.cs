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
	[XmlType(AnonymousType = true, Namespace = "urn:cz:isvs:iszr:schemas:IszrRosCtiSeznamIco:v1")]
	public class RosCtiSeznamIcoTypeZadost
	{
		public RosCtiSeznamIcoDataType RosCtiSeznamIcoData { get; set; }
	}
}
