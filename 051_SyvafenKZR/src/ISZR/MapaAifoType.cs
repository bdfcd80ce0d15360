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

	
	public partial class MapaAifoType
	{
		private  PrevodAifoType[] itemsField;

		private  int lokalniAifoOdField;

		private  bool lokalniAifoOdFieldSpecified;

		private  bool nacistDataField;

		private  bool nacistDataFieldSpecified;

		/// <remarks/>
		[System.Xml.Serialization.XmlElementAttribute("PrevodAifo")]
		public  PrevodAifoType[] Items
		{
			get
			{
				return itemsField;
			}
			set
			{
				itemsField = value;
			}
		}

		/// <remarks/>
		[System.Xml.Serialization.XmlAttributeAttribute()]
		public  int lokalniAifoOd
		{
			get
			{
				return lokalniAifoOdField;
			}
			set
			{
				lokalniAifoOdField = value;
			}
		}

		/// <remarks/>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public  bool lokalniAifoOdSpecified
		{
			get
			{
				return lokalniAifoOdFieldSpecified;
			}
			set
			{
				lokalniAifoOdFieldSpecified = value;
			}
		}

		/// <remarks/>
		[System.Xml.Serialization.XmlAttributeAttribute()]
		public  bool nacistData
		{
			get
			{
				return nacistDataField;
			}
			set
			{
				nacistDataField = value;
			}
		}

		/// <remarks/>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public  bool nacistDataSpecified
		{
			get
			{
				return nacistDataFieldSpecified;
			}
			set
			{
				nacistDataFieldSpecified = value;
			}
		}
	}
}
