/*
 * Defines a configuration section with three required attributes, name, requirePermission and
 * type, each exposed as a typed property stored in the base class's value collection under its
 * attribute key.
 */
using System;
using System.Configuration;

namespace Syvafen.Core.Data
{
    public class KonfigSekce:ConfigurationSection
    {
		[ConfigurationProperty("name", IsRequired = true)]
		public String Name
		{ 
			get { return (String)this["name"]; }
			set { this["name"] = value; }
		}

		[ConfigurationProperty("requirePermission", IsRequired = true)]
		public Boolean RequirePermission
		{ 
			get { return (Boolean)this["requirePermission"]; }
			set { this["requirePermission"] = value; }
		}

		[ConfigurationProperty("type", IsRequired = true)]
		public String Type
		{ 
			get { return (String)this["type"]; }
			set { this["type"] = value; }
		}

    }
}
