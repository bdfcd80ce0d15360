// The proxy pieces of the WSDP "ciselnik" service that the client in this folder uses and no file holds:
// the message contracts and the request and response types, with only the members that
// the part (and its local stand-in) use.
namespace Syvafen.Fenix.Cuzk.WSCzukCiselnik {
    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamCiselnikuRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamCiselnikuRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamCiselnikuRequestType SeznamCiselnikuRequest1;
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamCiselnikuResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamCiselnikuResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamCiselnikuResponseType SeznamCiselnikuResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamCiselnikuResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamCastiObciRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamCastiObciRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamCastiObciRequestType SeznamCastiObciRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamCastiObciRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamCastiObciResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamCastiObciResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamCastiObciResponseType SeznamCastiObciResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamCastiObciResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamCislovaniParcelRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamCislovaniParcelRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamCislovaniParcelRequestType SeznamCislovaniParcelRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamCislovaniParcelRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamCislovaniParcelResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamCislovaniParcelResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamCislovaniParcelResponseType SeznamCislovaniParcelResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamCislovaniParcelResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamDruhuPozemkuRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamDruhuPozemkuRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamDruhuPozemkuRequestType SeznamDruhuPozemkuRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamDruhuPozemkuRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamDruhuPozemkuResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamDruhuPozemkuResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamDruhuPozemkuResponseType SeznamDruhuPozemkuResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamDruhuPozemkuResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamHistKURequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamHistKURequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamHistKURequestType SeznamHistKURequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamHistKURequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamHistKUResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamHistKUResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamHistKUResponseType SeznamHistKUResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamHistKUResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamZpravRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamZpravRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamZpravRequestType SeznamZpravRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamZpravRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamZpravResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamZpravResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamZpravResponseType SeznamZpravResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamZpravResponseType {
        [System.Xml.Serialization.XmlArrayAttribute(Order=0)]
        [System.Xml.Serialization.XmlArrayItemAttribute("zprava", Namespace="http://katastr.cuzk.cz/commonTypes/v2.8", IsNullable=false)]
        public ZpravaServeruType[] vysledek { get; set; }
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamKrajuRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamKrajuRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamKrajuRequestType SeznamKrajuRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamKrajuRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamKrajuResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamKrajuResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamKrajuResponseType SeznamKrajuResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamKrajuResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamKURequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamKURequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamKURequestType SeznamKURequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamKURequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamKUResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamKUResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamKUResponseType SeznamKUResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamKUResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamMestskychCastiRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamMestskychCastiRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamMestskychCastiRequestType SeznamMestskychCastiRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamMestskychCastiRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamMestskychCastiResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamMestskychCastiResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamMestskychCastiResponseType SeznamMestskychCastiResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamMestskychCastiResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamObciRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamObciRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamObciRequestType SeznamObciRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamObciRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamObciResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamObciResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamObciResponseType SeznamObciResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamObciResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamOkresuRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamOkresuRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamOkresuRequestType SeznamOkresuRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamOkresuRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamOkresuResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamOkresuResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamOkresuResponseType SeznamOkresuResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamOkresuResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamOperaciRizeniRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamOperaciRizeniRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamOperaciRizeniRequestType SeznamOperaciRizeniRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamOperaciRizeniRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamOperaciRizeniResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamOperaciRizeniResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamOperaciRizeniResponseType SeznamOperaciRizeniResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamOperaciRizeniResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamPracovistRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamPracovistRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamPracovistRequestType SeznamPracovistRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamPracovistRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamPracovistResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamPracovistResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamPracovistResponseType SeznamPracovistResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamPracovistResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamPredmetuRizeniRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamPredmetuRizeniRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamPredmetuRizeniRequestType SeznamPredmetuRizeniRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamPredmetuRizeniRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamPredmetuRizeniResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamPredmetuRizeniResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamPredmetuRizeniResponseType SeznamPredmetuRizeniResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamPredmetuRizeniResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamStatuRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamStatuRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamStatuRequestType SeznamStatuRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamStatuRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamStatuResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamStatuResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamStatuResponseType SeznamStatuResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamStatuResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamTypuJednotekRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamTypuJednotekRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamTypuJednotekRequestType SeznamTypuJednotekRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamTypuJednotekRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamTypuJednotekResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamTypuJednotekResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamTypuJednotekResponseType SeznamTypuJednotekResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamTypuJednotekResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamTypuOperaciRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamTypuOperaciRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamTypuOperaciRequestType SeznamTypuOperaciRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamTypuOperaciRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamTypuOperaciResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamTypuOperaciResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamTypuOperaciResponseType SeznamTypuOperaciResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamTypuOperaciResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamTypuOSRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamTypuOSRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamTypuOSRequestType SeznamTypuOSRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamTypuOSRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamTypuOSResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamTypuOSResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamTypuOSResponseType SeznamTypuOSResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamTypuOSResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamTypuParcelRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamTypuParcelRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamTypuParcelRequestType SeznamTypuParcelRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamTypuParcelRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamTypuParcelResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamTypuParcelResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamTypuParcelResponseType SeznamTypuParcelResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamTypuParcelResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamTypuPravnichVztahuRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamTypuPravnichVztahuRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamTypuPravnichVztahuRequestType SeznamTypuPravnichVztahuRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamTypuPravnichVztahuRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamTypuPravnichVztahuResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamTypuPravnichVztahuResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamTypuPravnichVztahuResponseType SeznamTypuPravnichVztahuResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamTypuPravnichVztahuResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamTypuRizeniRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamTypuRizeniRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamTypuRizeniRequestType SeznamTypuRizeniRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamTypuRizeniRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamTypuRizeniResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamTypuRizeniResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamTypuRizeniResponseType SeznamTypuRizeniResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamTypuRizeniResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamUlicRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamUlicRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamUlicRequestType SeznamUlicRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamUlicRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamUlicResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamUlicResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamUlicResponseType SeznamUlicResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamUlicResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamTypuStavebRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamTypuStavebRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamTypuStavebRequestType SeznamTypuStavebRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamTypuStavebRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamTypuStavebResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamTypuStavebResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamTypuStavebResponseType SeznamTypuStavebResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamTypuStavebResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamUceluRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamUceluRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamUceluRequestType SeznamUceluRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamUceluRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamUceluResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamUceluResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamUceluResponseType SeznamUceluResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamUceluResponseType {
        [System.Xml.Serialization.XmlArrayAttribute(Order=0)]
        [System.Xml.Serialization.XmlArrayItemAttribute("zprava", Namespace="http://katastr.cuzk.cz/commonTypes/v2.8", IsNullable=false)]
        public ZpravaServeruType[] vysledek { get; set; }
        [System.Xml.Serialization.XmlElementAttribute("ucel", Order=1)]
        public UcelType[] ucel { get; set; }
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamUrceniVymeryRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamUrceniVymeryRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamUrceniVymeryRequestType SeznamUrceniVymeryRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamUrceniVymeryRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamUrceniVymeryResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamUrceniVymeryResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamUrceniVymeryResponseType SeznamUrceniVymeryResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamUrceniVymeryResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamVyuzitiJednotkyRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamVyuzitiJednotkyRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamVyuzitiJednotkyRequestType SeznamVyuzitiJednotkyRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamVyuzitiJednotkyRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamVyuzitiJednotkyResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamVyuzitiJednotkyResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamVyuzitiJednotkyResponseType SeznamVyuzitiJednotkyResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamVyuzitiJednotkyResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamVyuzitiPozemkuRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamVyuzitiPozemkuRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamVyuzitiPozemkuRequestType SeznamVyuzitiPozemkuRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamVyuzitiPozemkuRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamVyuzitiPozemkuResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamVyuzitiPozemkuResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamVyuzitiPozemkuResponseType SeznamVyuzitiPozemkuResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamVyuzitiPozemkuResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamVyuzitiStavbyRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamVyuzitiStavbyRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamVyuzitiStavbyRequestType SeznamVyuzitiStavbyRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamVyuzitiStavbyRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamVyuzitiStavbyResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamVyuzitiStavbyResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamVyuzitiStavbyResponseType SeznamVyuzitiStavbyResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamVyuzitiStavbyResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamZpusobOchranyRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamZpusobOchranyRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamZpusobOchranyRequestType SeznamZpusobOchranyRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamZpusobOchranyRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamZpusobOchranyResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamZpusobOchranyResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamZpusobOchranyResponseType SeznamZpusobOchranyResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamZpusobOchranyResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamZdrojuCislovaniZERequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamZdrojuCislovaniZERequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamZdrojuCislovaniZERequestType SeznamZdrojuCislovaniZERequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamZdrojuCislovaniZERequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamZdrojuCislovaniZEResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamZdrojuCislovaniZEResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamZdrojuCislovaniZEResponseType SeznamZdrojuCislovaniZEResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamZdrojuCislovaniZEResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamUceluPSRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamUceluPSRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamUceluPSRequestType SeznamUceluPSRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamUceluPSRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamUceluPSResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamUceluPSResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamUceluPSResponseType SeznamUceluPSResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamUceluPSResponseType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamTypParcelyRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamTypParcelyRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamTypParcelyRequestType SeznamTypParcelyRequest1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamTypParcelyRequestType {
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamTypParcelyResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamTypParcelyResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamTypParcelyResponseType SeznamTypParcelyResponse1;
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamCharakteristikOSRequest {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamCharakteristikOSRequest", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamCharakteristikOSRequestType SeznamCharakteristikOSRequest1;
    }

    [System.ServiceModel.MessageContractAttribute(IsWrapped=false)]
    public partial class seznamCharakteristikOSResponse {
        [System.ServiceModel.MessageBodyMemberAttribute(Name="SeznamCharakteristikOSResponse", Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8", Order=0)]
        public SeznamCharakteristikOSResponseType SeznamCharakteristikOSResponse1;
    }

    [System.Xml.Serialization.XmlTypeAttribute(Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class UcelType {
        [System.Xml.Serialization.XmlElementAttribute(Order=0)]
        public string kod { get; set; }
        [System.Xml.Serialization.XmlElementAttribute(Order=1)]
        public string nazev { get; set; }
    }

}

namespace Syvafen.Fenix.Cuzk.WSCzukCiselnik {
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="http://katastr.cuzk.cz/ciselnik/types/v2.8")]
    public partial class SeznamTypParcelyResponseTypeTypParcely {
    }
}
