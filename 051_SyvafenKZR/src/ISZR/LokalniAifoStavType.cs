using System;
using System.Xml.Serialization;
using Syvafen.IDM.ISZR;

namespace Syvafen.KZR.ISZR
{
	/// <remarks/>
	[XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
	[Serializable]
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")]
	[System.Diagnostics.DebuggerStepThroughAttribute]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	public partial class LokalniAifoStavType : LokalniAifoType
	{
		private StavType stavField;

		private bool stavFieldSpecified;

		private DateTime zmenaCasField;

		private bool zmenaCasFieldSpecified;

		/// <remarks/>
		[System.Xml.Serialization.XmlAttributeAttribute()]
		public StavType stav
		{
			get
			{
				return stavField;
			}
			set
			{
				stavField = value;
			}
		}

		/// <remarks/>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public bool stavSpecified
		{
			get
			{
				return stavFieldSpecified;
			}
			set
			{
				stavFieldSpecified = value;
			}
		}

		/// <remarks/>
		[System.Xml.Serialization.XmlAttributeAttribute()]
		public DateTime zmenaCas
		{
			get
			{
				return zmenaCasField;
			}
			set
			{
				zmenaCasField = value;
			}
		}

		/// <remarks/>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public bool zmenaCasSpecified
		{
			get
			{
				return zmenaCasFieldSpecified;
			}
			set
			{
				zmenaCasFieldSpecified = value;
			}
		}
	}
}
