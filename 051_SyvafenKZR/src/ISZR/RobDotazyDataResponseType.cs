 namespace Syvafen.KZR.ISZR 
{
    using System.Xml.Serialization;


    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobDotazyData:v1")]
    public abstract partial class RobDotazyDataResponseType {
        
        private RobAplikacniStatusType robAplikacniStatusField;
        
        /// <remarks/>
        public RobAplikacniStatusType RobAplikacniStatus {
            get {
                return this.robAplikacniStatusField;
            }
            set {
                this.robAplikacniStatusField = value;
            }
        }
    }
}
