using System;
using System.Xml.Serialization;

namespace Syvafen.KZR.ISZR
{
	/// <remarks/>
	[XmlType(Namespace = "urn:cz:isvs:reg:schemas:RegTypy:v1")]
	[Serializable]
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")]
	[System.Diagnostics.DebuggerStepThroughAttribute]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	public partial class PrevodAifoType
	{
		private LokalniAifoType lokalniAifoField;

		private byte[] globalniAifoField;

		private string agendaField;

		private int aisField;

		private bool aisFieldSpecified;

		/// <remarks/>
		public  LokalniAifoType LokalniAifo
		{
			get
			{
				return lokalniAifoField;
			}
			set
			{
				lokalniAifoField = value;
			}
		}

		/// <remarks/>
		[System.Xml.Serialization.XmlElementAttribute(DataType = "base64Binary")]
		public  byte[] GlobalniAifo
		{
			get
			{
				return globalniAifoField;
			}
			set
			{
				globalniAifoField = value;
			}
		}

		/// <remarks/>
		[System.Xml.Serialization.XmlAttributeAttribute(DataType = "NMTOKEN")]
		public  string agenda
		{
			get
			{
				return agendaField;
			}
			set
			{
				agendaField = value;
			}
		}

		/// <remarks/>
		[System.Xml.Serialization.XmlAttributeAttribute()]
		public  int ais
		{
			get
			{
				return aisField;
			}
			set
			{
				aisField = value;
			}
		}

		/// <remarks/>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public  bool aisSpecified
		{
			get
			{
				return aisFieldSpecified;
			}
			set
			{
				aisFieldSpecified = value;
			}
		}
	}
}
