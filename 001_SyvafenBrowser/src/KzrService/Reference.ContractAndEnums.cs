#pragma warning disable 1591

namespace Syvafen.Browser.KzrService {
    using System.Xml.Serialization;
    
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://assecosolutions.eu/KZR", ConfigurationName="KzrService.IFactory")]
    public interface IFactory {
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RuianVyhledejPrvekAdresniMisto", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RuianVyhledejPrvekAdresniMistoResponse")]
        RuianNetAdresaSeznam RuianVyhledejPrvekAdresniMisto(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RuianCtiPrvekAdresniMisto", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RuianCtiPrvekAdresniMistoResponse")]
        RuianNetAdresa RuianCtiPrvekAdresniMisto(PrihlasovaciToken prihlasovaciToken, string agenda, string cinnost, string duvodUcel, int idAdresnihoMista, enFormatAdresy formatAdresy, string kodAplikace, bool jePozadovanOnlinePristup);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RuianDejDatumAktualLU", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RuianDejDatumAktualLUResponse")]
        RuianDatum RuianDejDatumAktualLU(PrihlasovaciToken prihlasovaciToken);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RuianDejSeznamAdresnichMistAktualOdData", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RuianDejSeznamAdresnichMistAktualOdDataResponse")]
        RuianNetAdresaSeznamAktual RuianDejSeznamAdresnichMistAktualOdData(System.DateTime datumAktualizaceOd, string okresNazev, System.Nullable<int> okresKod, string obecNazev, System.Nullable<int> obecKod, PrihlasovaciToken prihlasovaciToken);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RobCtiPodleUdajuFOsAdresou", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RobCtiPodleUdajuFOsAdresouResponse")]
        RobNETOsobaSeznam RobCtiPodleUdajuFOsAdresou(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int adresniMistoKod, RobNETOsobaFiltr robNETOsobaFiltr);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RobCtiPodleUdaju", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RobCtiPodleUdajuResponse")]
        RobNETOsobaSeznam RobCtiPodleUdaju(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RobNETOsobaFiltr robNETOsobaFiltr);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RobCtiAIFO", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RobCtiAIFOResponse")]
        RobNetOsoba RobCtiAIFO(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOlinePristup, System.Guid aifo, enPriznakVyuziti priznakVyuziti);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RobCtiPodleUdajuFOsAdresou2", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RobCtiPodleUdajuFOsAdresou2Response")]
        RobNETOsobaSeznam RobCtiPodleUdajuFOsAdresou2(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int adresniMistoKod, RobNETOsobaFiltr robNETOsobaFiltr);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RobCtiPodleUdaju2", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RobCtiPodleUdaju2Response")]
        RobNETOsobaSeznam RobCtiPodleUdaju2(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RobNETOsobaFiltr robNETOsobaFiltr);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RobCtiAIFO2", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RobCtiAIFO2Response")]
        RobNetOsoba RobCtiAIFO2(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOlinePristup, System.Guid aifo, enPriznakVyuziti priznakVyuziti);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RobCtiSeznamZmen", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RobCtiSeznamZmenResponse")]
        RobNETOsobaSeznam RobCtiSeznamZmen(PrihlasovaciToken prihlasovaciToken, string agenda, string cinnost, string duvodUcel, string kodAplikace, System.DateTime datumNotifikaceOd, System.Nullable<System.DateTime> datumNotifikaceDo);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RobDejDatumAktualizaceLU", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RobDejDatumAktualizaceLUResponse")]
        RuianDatum RobDejDatumAktualizaceLU(PrihlasovaciToken prihlasovaciToken);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RosCtiPodleUdaju2", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RosCtiPodleUdaju2Response")]
        RosNetOsobaSeznam RosCtiPodleUdaju2(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RosNETOsobaFiltr rosNETOsobaFiltr, System.Nullable<int> kodPravniForma);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RosCtiPodleUdaju", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RosCtiPodleUdajuResponse")]
        RosNetOsobaSeznam RosCtiPodleUdaju(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RosNETOsobaFiltr rosNETOsobaFiltr);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RosCtiICO", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RosCtiICOResponse")]
        RosNetOsoba RosCtiICO(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOlinePristup, int ico, enPriznakVyuziti priznakVyuziti);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RosCtiPodleUdajuPOsAdresou", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RosCtiPodleUdajuPOsAdresouResponse")]
        RosNetOsobaSeznam RosCtiPodleUdajuPOsAdresou(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int adresniMistoKod, RosNETOsobaFiltr rosNETOsobaFiltr);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RosCtiSeznamZmen", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RosCtiSeznamZmenResponse")]
        RosNetOsobaSeznam RosCtiSeznamZmen(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, System.DateTime datumNotifikaceOd, System.Nullable<System.DateTime> datumNotifikaceDo);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RuianVyhledejPrvekUlice", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RuianVyhledejPrvekUliceResponse")]
        RuianNetUliceSeznam RuianVyhledejPrvekUlice(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetUliceFiltr ruianNetUliceFiltr);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RuianVyhledejPrvekCastObce", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RuianVyhledejPrvekCastObceResponse")]
        RuianNetCastObceSeznam RuianVyhledejPrvekCastObce(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetCastObceFiltr ruianNetCastObceFiltr);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RuianVyhledejPrvekObec", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RuianVyhledejPrvekObecResponse")]
        RuianNetObecSeznam RuianVyhledejPrvekObec(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetObecFiltr ruianNetObecFiltr);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RuianVyhledejPrvekMOMC", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RuianVyhledejPrvekMOMCResponse")]
        RuianNetMOMCSeznam RuianVyhledejPrvekMOMC(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetMOMCFiltr ruianNetMOMCFiltr);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/RuianVyhledejPrvekOkres", ReplyAction="http://assecosolutions.eu/KZR/IFactory/RuianVyhledejPrvekOkresResponse")]
        RuianNetOkresSeznam RuianVyhledejPrvekOkres(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetOkresFiltr ruianNetOkresFiltr);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/OrgPrihlasAIFO", ReplyAction="http://assecosolutions.eu/KZR/IFactory/OrgPrihlasAIFOResponse")]
        Status OrgPrihlasAIFO(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, System.Guid aifo);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/OrgOdhlasAIFO", ReplyAction="http://assecosolutions.eu/KZR/IFactory/OrgOdhlasAIFOResponse")]
        Status OrgOdhlasAIFO(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, System.Guid aifo);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/ServiceInfo", ReplyAction="http://assecosolutions.eu/KZR/IFactory/ServiceInfoResponse")]
        ServiceInfoStatus ServiceInfo();
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/AiseoCtiPodleUdaju", ReplyAction="http://assecosolutions.eu/KZR/IFactory/AiseoCtiPodleUdajuResponse")]
        AiseoNetOsobaSeznam AiseoCtiPodleUdaju(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, AiseoNetOsobaFiltr aiseoNETOsobaFiltr);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/KZR/IFactory/AiseoCtiAifo", ReplyAction="http://assecosolutions.eu/KZR/IFactory/AiseoCtiAifoResponse")]
        AiseoNetOsoba AiseoCtiAifo(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, System.Guid aifo);
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="enDruhDokladu", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Business")]
    public enum enDruhDokladu : int {
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        ID = 0,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        OP = 1,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        P = 2,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        CA = 3,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        IR = 4,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        VS = 5,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        PS = 6,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        IX = 7,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        IE = 8,
    }
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="enStav", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.KZR.Connector")]
    public enum enStav : int {
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        OK = 0,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        ChybaData = 1,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        ChybaAutorizace = 2,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        ChybaLogovani = 3,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        ChybaAifo = 4,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        ChybaVstupnichParametru = 5,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        ChybaObecna = -1,
    }
}

#pragma warning restore 1591
