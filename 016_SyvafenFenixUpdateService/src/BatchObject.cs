namespace Syvafen.Fenix.UpdateService {
    using System.Xml.Serialization;


    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlRootAttribute("Action", Namespace="", IsNullable=false)]
    public enum ActionTypeEnum {
        
        /// <remarks/>
        I,
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlRootAttribute("BatchType", Namespace="", IsNullable=false)]
    public enum BatchTypeEnum {
        
        /// <remarks/>
        I,
        
        /// <remarks/>
        P,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlRootAttribute("CompletionStatus", Namespace="", IsNullable=false)]
    public enum CompletionStatusTypeEnum {
        
        /// <remarks/>
        NotRegistered,
        
        /// <remarks/>
        FinishedOK,
        
        /// <remarks/>
        FinishedWithWarnings,
        
        /// <remarks/>
        FinishedWithErrors,
        
        /// <remarks/>
        Unfinished,
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true)]
    public enum databaseMakeBackup {
        
        /// <remarks/>
        yes,
        
        /// <remarks/>
        no,
    }
}
