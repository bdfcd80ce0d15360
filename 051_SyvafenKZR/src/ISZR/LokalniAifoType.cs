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

	
	public partial class LokalniAifoType
	{
		private  PrevodAifoStatusType prevodAifoStatusField;

		private  bool prevodAifoStatusFieldSpecified;

		private  bool stavOvereniAifoField;

		private  bool stavOvereniAifoFieldSpecified;

		private  int valueField;

		/// <remarks/>
		[System.Xml.Serialization.XmlAttributeAttribute()]
		public  PrevodAifoStatusType prevodAifoStatus
		{
			get
			{
				return prevodAifoStatusField;
			}
			set
			{
				prevodAifoStatusField = value;
			}
		}

		/// <remarks/>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public  bool prevodAifoStatusSpecified
		{
			get
			{
				return prevodAifoStatusFieldSpecified;
			}
			set
			{
				prevodAifoStatusFieldSpecified = value;
			}
		}

		/// <remarks/>
		[System.Xml.Serialization.XmlAttributeAttribute()]
		public  bool stavOvereniAifo
		{
			get
			{
				return stavOvereniAifoField;
			}
			set
			{
				stavOvereniAifoField = value;
			}
		}

		/// <remarks/>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public  bool stavOvereniAifoSpecified
		{
			get
			{
				return stavOvereniAifoFieldSpecified;
			}
			set
			{
				stavOvereniAifoFieldSpecified = value;
			}
		}

		/// <remarks/>
		[System.Xml.Serialization.XmlTextAttribute()]
		public  int Value
		{
			get
			{
				return valueField;
			}
			set
			{
				valueField = value;
			}
		}
	}
}
