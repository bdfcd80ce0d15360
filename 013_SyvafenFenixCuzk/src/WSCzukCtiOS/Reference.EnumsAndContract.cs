namespace Syvafen.Fenix.Cuzk.WSCzukCtiOS {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ctios/types/v2.8")]
    public enum ChybaPOSIdentType {
        
        NEPLATNY_IDENTIFIKATOR,
        
        EXPIROVANY_IDENTIFIKATOR,
        
        OPRAVNENY_SUBJEKT_NEEXISTUJE,
    }
}

namespace Syvafen.Fenix.Cuzk.WSCzukCtiOS {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/baseTypes/v2.8")]
    public enum CpCeType {
        
        [System.Xml.Serialization.XmlEnumAttribute("1")]
        Item1,
        
        [System.Xml.Serialization.XmlEnumAttribute("2")]
        Item2,
    }
}

namespace Syvafen.Fenix.Cuzk.WSCzukCtiOS {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/baseTypes/v2.8")]
    public enum StavDatOSType {
        
        [System.Xml.Serialization.XmlEnumAttribute("-1")]
        Item1,
        
        [System.Xml.Serialization.XmlEnumAttribute("0")]
        Item0,
        
        [System.Xml.Serialization.XmlEnumAttribute("3")]
        Item3,
    }
}

namespace Syvafen.Fenix.Cuzk.WSCzukCtiOS {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/baseTypes/v2.8")]
    public enum TypVlastnikaType {
        
        OFO,
        
        OPO,
        
        BSM,
    }
}

namespace Syvafen.Fenix.Cuzk.WSCzukCtiOS {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3056.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/baseTypes/v2.8")]
    public enum ZpravaServeruTypeType {
        
        INFORMACE,
        
        VAROVANI,
        
        CHYBA,
    }
}

namespace Syvafen.Fenix.Cuzk.WSCzukCtiOS {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://katastr.cuzk.cz/ctios/v2.8", ConfigurationName="WSCzukCtiOS.ctios")]
    public interface ctios {
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ctios/ctios", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        ctiosResponse ctios(ctiosRequest request);
    }
}
