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
public abstract class IszrZadostAifoIcoIdAdrAbstractType : IszrZadostAbstractType
{
	private MapaAifoType mapaAifoField;

	private SeznamIcoTypeIco[] seznamIcoField;

	private SeznamIdAdresType seznamIdAdresField;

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

	public SeznamIdAdresType SeznamIdAdres
	{
		get { return seznamIdAdresField; }
		set { seznamIdAdresField = value; }
	}
}
