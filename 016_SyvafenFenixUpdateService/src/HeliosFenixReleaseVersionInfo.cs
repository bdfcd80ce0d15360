namespace Syvafen.Fenix.UpdateService
{
    using System;
    using System.Xml.Serialization;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true)]
    [System.Xml.Serialization.XmlRootAttribute(Namespace = "", IsNullable = false)]
    public class HeliosFenixReleaseVersionInfo
    {
        /// <remarks/>
        public System.DateTime BuildDate
        {
            get
            {
                return this.buildDateField;
            }
            set
            {
                this.buildDateField = value;
            }
        }

        /// <remarks/>
        public string VerMajor
        {
            get
            {
                return this.verMajorField;
            }
            set
            {
                this.verMajorField = value;
            }
        }

        /// <remarks/>
        public string VerMinor
        {
            get
            {
                return this.verMinorField;
            }
            set
            {
                this.verMinorField = value;
            }
        }

        /// <remarks/>
        public string VerPatch
        {
            get
            {
                return this.verPatchField;
            }
            set
            {
                this.verPatchField = value;
            }
        }
        private System.DateTime buildDateField;

        private string verMajorField;

        private string verMinorField;

        private string verPatchField;

    }
}
