/*
 * Declares a configuration section with three required XML attributes, name, requirePermission and
 * type, exposed as typed properties. Each getter casts the value from the section's own property
 * store, and each setter writes it back. It matches KonfigSekce member for member.
 */
using System;
using System.Configuration;

namespace Syvafen.Core.Data
{
    public class Section : ConfigurationSection
    {
        [ConfigurationProperty("name", IsRequired = true)]
        public String Name
        {
            get { return (String)this["name"]; }
            set { this["name"] = value; }
        }

        /// <summary>
        /// Because IsRequired is set, a section element without this attribute fails to load.
        /// </summary>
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
