using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Serialization;

namespace Syvafen.KZR.ISZR.RosCtiSeznamIco;

[GeneratedCode("System.Xml", "4.8.4084.0")]
[DesignerCategory("code")]
[DebuggerStepThrough]
[Serializable]
[XmlType(Namespace = "urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
public abstract class IszrZadostAifoIcoPrvekAbstractType : IszrZadostAbstractType
{
	private MapaAifoType mapaAifoField;

	private SeznamIcoTypeIco[] seznamIcoField;

	private SeznamPrvkuTypeOdkazRuian[] seznamPrvkuField;

	public MapaAifoType MapaAifo
	{
		get { return mapaAifoField; }
		set { mapaAifoField = value; }
	}

	[XmlArrayItem("Ico", Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1", IsNullable = false)]
	public SeznamIcoTypeIco[] SeznamIco
	{
		get { return seznamIcoField; }
		set { seznamIcoField = value; }
	}

	[XmlArrayItem("OdkazRuian", Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1", IsNullable = false)]
	public SeznamPrvkuTypeOdkazRuian[] SeznamPrvku
	{
		get { return seznamPrvkuField; }
		set { seznamPrvkuField = value; }
	}
}
