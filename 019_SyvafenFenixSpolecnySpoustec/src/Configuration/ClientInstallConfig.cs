using System.Xml;
using System.Xml.Serialization;
using System;
using System.Text.Json.Nodes;
using System.Security.Policy;
using Syvafen.Fenix.SpolecnySpoustec.Models.Shared;

namespace Syvafen.Fenix.SpolecnySpoustec.Configuration
{
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true)]
    [System.Xml.Serialization.XmlRootAttribute(Namespace = "", IsNullable = false)]
    public partial class ClientInstallConfig : System.ICloneable
    {

        private PackageBIN packageBINField;

        private NewVersion newVersionField;

        private string[] licenceIDsField;

        private DBConnect[] dBConnectsField;

        public PackageBIN PackageBIN
        {
            get
            {
                return this.packageBINField;
            }
            set
            {
                this.packageBINField = value;
            }
        }

        public NewVersion NewVersion
        {
            get
            {
                return this.newVersionField;
            }
            set
            {
                this.newVersionField = value;
            }
        }

        [System.Xml.Serialization.XmlArrayItemAttribute("LicenceID", IsNullable = false)]
        public string[] LicenceIDs
        {
            get
            {
                return this.licenceIDsField;
            }
            set
            {
                this.licenceIDsField = value;
            }
        }

        [System.Xml.Serialization.XmlArrayItemAttribute("DBConnect", IsNullable = false)]
        public DBConnect[] DBConnects
        {
            get
            {
                return this.dBConnectsField;
            }
            set
            {
                this.dBConnectsField = value;
            }
        }
        public object Clone()
        {
            return this.MemberwiseClone();
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true)]
    [System.Xml.Serialization.XmlRootAttribute(Namespace = "", IsNullable = false)]
    public partial class DBConnect
    {

        private string connectStringField;

        private string dbLoginField;

        private string dbPwdField;

        private string uLoginField;

        private string uPwdField;

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string ConnectString
        {
            get
            {
                return this.connectStringField;
            }
            set
            {
                this.connectStringField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string DbLogin
        {
            get
            {
                return this.dbLoginField;
            }
            set
            {
                this.dbLoginField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string DbPwd
        {
            get
            {
                return this.dbPwdField;
            }
            set
            {
                this.dbPwdField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string ULogin
        {
            get
            {
                return this.uLoginField;
            }
            set
            {
                this.uLoginField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public string UPwd
        {
            get
            {
                return this.uPwdField;
            }
            set
            {
                this.uPwdField = value;
            }
        }
    }

    /// <summary>
    /// Účel třídy je načtení konfiguračních proměnných z konfigurace instalace klienta.
    /// </summary>
    internal class ClientInstallConfiguration
    {
        public ClientInstallConfig Configuration { get; private set; }

        public bool ReadConfig()
        {
            try
            {
                Configuration = ConfigurationManager.GetClientInstallConfiguration();

                if (Configuration == null)
                {
                    return false;
                }
            }
            catch
            {
                return false;
            }
            return true;
        }
    }
}
