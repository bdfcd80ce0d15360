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
	[XmlInclude(typeof(RobVypisSouhlasuPoskytnutiTretiOsobeDataResponseType))]
	[XmlInclude(typeof(RobVypisSouhlasuPoskytnutiDataResponseType))]
	[XmlInclude(typeof(RobVypisVyuzitiPoskytnutiDataResponseType))]
	[XmlInclude(typeof(RobVypisBlokaceDataResponseType))]
	[XmlInclude(typeof(RobCtiZmenyZalozDataResponseType))]
	[XmlInclude(typeof(RobCtiZmenyDataResponseType))]
	[XmlInclude(typeof(RobCtiAifoDataResponseType))]
	[XmlInclude(typeof(RobCtiPodleUdajuDataResponseType))]
	[XmlInclude(typeof(RobCtiHromadneAifoDataResponseType))]
	[XmlInclude(typeof(RobCtiEditoraDataResponseType))]
	[XmlInclude(typeof(RobAutentizaceDataResponseType))]
	public abstract class RobDotazyDataResponseType
	{
		public RobAplikacniStatusType RobAplikacniStatus { get; set; }
	}
}
