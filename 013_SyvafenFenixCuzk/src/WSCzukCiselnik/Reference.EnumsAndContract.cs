namespace Syvafen.Fenix.Cuzk.WSCzukCiselnik {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "http://katastr.cuzk.cz/baseTypes/v2.8")]
    public enum ZpravaServeruTypeType {
        
        INFORMACE,
        
        VAROVANI,
        
        CHYBA,
    }
}

namespace Syvafen.Fenix.Cuzk.WSCzukCiselnik {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/v2.8", ConfigurationName="WSCzukCiselnik.ciselnik")]
    public interface ciselnik {
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamCiselniku", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamCiselnikuResponse seznamCiselniku(seznamCiselnikuRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamCastiObci", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamCastiObciResponse seznamCastiObci(seznamCastiObciRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamCislovaniParcel", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamCislovaniParcelResponse seznamCislovaniParcel(seznamCislovaniParcelRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamDruhuPozemku", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamDruhuPozemkuResponse seznamDruhuPozemku(seznamDruhuPozemkuRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamHistKU", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamHistKUResponse seznamHistKU(seznamHistKURequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamZprav", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamZpravResponse seznamZprav(seznamZpravRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamKraju", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamKrajuResponse seznamKraju(seznamKrajuRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamKU", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamKUResponse seznamKU(seznamKURequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamMestskychCasti", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamMestskychCastiResponse seznamMestskychCasti(seznamMestskychCastiRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamObci", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamObciResponse seznamObci(seznamObciRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamOkresu", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamOkresuResponse seznamOkresu(seznamOkresuRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamOperaciRizeni", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamOperaciRizeniResponse seznamOperaciRizeni(seznamOperaciRizeniRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamPracovist", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamPracovistResponse seznamPracovist(seznamPracovistRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamPredmetuRizeni", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamPredmetuRizeniResponse seznamPredmetuRizeni(seznamPredmetuRizeniRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamStatu", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamStatuResponse seznamStatu(seznamStatuRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamTypuJednotek", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamTypuJednotekResponse seznamTypuJednotek(seznamTypuJednotekRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamTypuOperaci", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamTypuOperaciResponse seznamTypuOperaci(seznamTypuOperaciRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamTypuOS", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamTypuOSResponse seznamTypuOS(seznamTypuOSRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamTypuParcel", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamTypuParcelResponse seznamTypuParcel(seznamTypuParcelRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamTypuPravnichVztahu", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamTypuPravnichVztahuResponse seznamTypuPravnichVztahu(seznamTypuPravnichVztahuRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamTypuRizeni", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamTypuRizeniResponse seznamTypuRizeni(seznamTypuRizeniRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamUlic", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamUlicResponse seznamUlic(seznamUlicRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamTypuStaveb", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamTypuStavebResponse seznamTypuStaveb(seznamTypuStavebRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamUcelu", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamUceluResponse seznamUcelu(seznamUceluRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamUrceniVymery", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamUrceniVymeryResponse seznamUrceniVymery(seznamUrceniVymeryRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamVyuzitiJednotky", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamVyuzitiJednotkyResponse seznamVyuzitiJednotky(seznamVyuzitiJednotkyRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamVyuzitiPozemku", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamVyuzitiPozemkuResponse seznamVyuzitiPozemku(seznamVyuzitiPozemkuRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamVyuzitiStavby", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamVyuzitiStavbyResponse seznamVyuzitiStavby(seznamVyuzitiStavbyRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamZpusobOchrany", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamZpusobOchranyResponse seznamZpusobOchrany(seznamZpusobOchranyRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamZdrojuCislovaniZE", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamZdrojuCislovaniZEResponse seznamZdrojuCislovaniZE(seznamZdrojuCislovaniZERequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamUceluPS", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamUceluPSResponse seznamUceluPS(seznamUceluPSRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamTypParcely", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamTypParcelyResponse seznamTypParcely(seznamTypParcelyRequest request);
        
        // CODEGEN: Generating message contract since the operation has multiple return values.
        [System.ServiceModel.OperationContractAttribute(Action="http://katastr.cuzk.cz/ciselnik/seznamCharakteristikOS", ReplyAction="*")]
        [System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults=true)]
        seznamCharakteristikOSResponse seznamCharakteristikOS(seznamCharakteristikOSRequest request);
    }
}
