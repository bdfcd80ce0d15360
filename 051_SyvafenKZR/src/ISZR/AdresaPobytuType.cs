using System;
using System.Xml.Serialization;

namespace Syvafen.KZR.ISZR
{
	/// <remarks/>
	[XmlInclude(typeof(AdresaPobytuStavType))]
	[System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2046.0")]
	[System.SerializableAttribute()]
	[System.Diagnostics.DebuggerStepThroughAttribute()]
	[System.ComponentModel.DesignerCategoryAttribute("code")]
	[System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:rob:schemas:RobTypy:v1")]

	
	public partial class AdresaPobytuType
	{
		private  bool adresaUraduField;

		private  bool adresaUraduFieldSpecified;

		private  int valueField;

		/// <remarks/>
		[System.Xml.Serialization.XmlAttributeAttribute()]
		public  bool adresaUradu
		{
			get
			{
				return adresaUraduField;
			}
			set
			{
				adresaUraduField = value;
			}
		}

		/// <remarks/>
		[System.Xml.Serialization.XmlIgnoreAttribute()]
		public  bool adresaUraduSpecified
		{
			get
			{
				return adresaUraduFieldSpecified;
			}
			set
			{
				adresaUraduFieldSpecified = value;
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
