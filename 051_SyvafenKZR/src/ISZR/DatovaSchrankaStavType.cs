using System;
using System.Xml.Serialization;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.Services.Interfaces;

namespace Syvafen.KZR.ISZR
{
	/// <remarks/>
	[XmlType(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]
	[Serializable]
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233")]
	[System.Diagnostics.DebuggerStepThroughAttribute]
	[System.ComponentModel.DesignerCategoryAttribute("code")]


	public partial class DatovaSchrankaStavType : IDatovaSchrankaStavType
	{
		private StavType stavField;

		private bool stavFieldSpecified;

		private DateTime zmenaCasField;

		private bool zmenaCasFieldSpecified;

		private string valueField;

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

		/// <remarks/>
		[System.Xml.Serialization.XmlTextAttribute()]
		public string Value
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
