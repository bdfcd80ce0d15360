using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;
using Syvafen.KZR.Connector;
using Syvafen.KZR.Connector.Business;
using System;

namespace Syvafen.Browser.KzrService
{
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public partial class FactoryClient : System.ServiceModel.ClientBase<IFactory>, IFactory
    {

        public FactoryClient()
        {
        }

        public FactoryClient(string endpointConfigurationName) : base(endpointConfigurationName)
        {
        }

        public FactoryClient(string endpointConfigurationName, string remoteAddress) : base(endpointConfigurationName, remoteAddress)
        {
        }

        public FactoryClient(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : base(endpointConfigurationName, remoteAddress)
        {
        }

        public FactoryClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : base(binding, remoteAddress)
        {
        }

        public RuianNetAdresaSeznam RuianVyhledejPrvekAdresniMisto(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr)
        {
            return base.Channel.RuianVyhledejPrvekAdresniMisto(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOlinePristup, ruianNetAdresaFiltr);
        }

        public RuianNetAdresa RuianCtiPrvekAdresniMisto(PrihlasovaciToken prihlasovaciToken, string agenda, string cinnost, string duvodUcel, int idAdresnihoMista, enFormatAdresy formatAdresy, string kodAplikace, bool jePozadovanOnlinePristup)
        {
            return base.Channel.RuianCtiPrvekAdresniMisto(prihlasovaciToken, agenda, cinnost, duvodUcel, idAdresnihoMista, formatAdresy, kodAplikace, jePozadovanOnlinePristup);
        }

        public RuianDatum RuianDejDatumAktualLU(PrihlasovaciToken prihlasovaciToken)
        {
            return base.Channel.RuianDejDatumAktualLU(prihlasovaciToken);
        }

        public RuianNetAdresaSeznamAktual RuianDejSeznamAdresnichMistAktualOdData(DateTime datumAktualizaceOd, string okresNazev, int? okresKod, string obecNazev, int? obecKod, PrihlasovaciToken prihlasovaciToken)
        {
            return base.Channel.RuianDejSeznamAdresnichMistAktualOdData(datumAktualizaceOd, okresNazev, okresKod, obecNazev, obecKod, prihlasovaciToken);
        }
        public RobNETOsobaSeznam RobCtiPodleUdajuFOsAdresou(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int adresniMistoKod, RobNETOsobaFiltr robNETOsobaFiltr)
        {
            return base.Channel.RobCtiPodleUdajuFOsAdresou(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresniMistoKod, robNETOsobaFiltr);
        }

        public RobNETOsobaSeznam RobCtiPodleUdaju(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RobNETOsobaFiltr robNETOsobaFiltr)
        {
            return base.Channel.RobCtiPodleUdaju(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, robNETOsobaFiltr);
        }

        public RobNetOsoba RobCtiAIFO(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOlinePristup, Guid aifo, enPriznakVyuziti priznakVyuziti)
        {
            return base.Channel.RobCtiAIFO(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOlinePristup, aifo, priznakVyuziti);
        }

        public RobNETOsobaSeznam RobCtiPodleUdajuFOsAdresou2(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int adresniMistoKod, RobNETOsobaFiltr robNETOsobaFiltr)
        {
            return base.Channel.RobCtiPodleUdajuFOsAdresou2(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresniMistoKod, robNETOsobaFiltr);
        }

        public RobNETOsobaSeznam RobCtiPodleUdaju2(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RobNETOsobaFiltr robNETOsobaFiltr)
        {
            return base.Channel.RobCtiPodleUdaju2(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, robNETOsobaFiltr);
        }

        public RobNetOsoba RobCtiAIFO2(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOlinePristup, Guid aifo, enPriznakVyuziti priznakVyuziti)
        {
            return base.Channel.RobCtiAIFO2(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOlinePristup, aifo, priznakVyuziti);
        }
        public RobNETOsobaSeznam RobCtiSeznamZmen(PrihlasovaciToken prihlasovaciToken, string agenda, string cinnost, string duvodUcel, string kodAplikace, DateTime datumNotifikaceOd, DateTime? datumNotifikaceDo)
        {
            return base.Channel.RobCtiSeznamZmen(prihlasovaciToken, agenda, cinnost, duvodUcel, kodAplikace, datumNotifikaceOd, datumNotifikaceDo);
        }

        public RuianDatum RobDejDatumAktualizaceLU(PrihlasovaciToken prihlasovaciToken)
        {
            return base.Channel.RobDejDatumAktualizaceLU(prihlasovaciToken);
        }




        public RosNetOsobaSeznam RosCtiPodleUdaju2(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RosNETOsobaFiltr rosNETOsobaFiltr, int? kodPravniForma)
        {
            return base.Channel.RosCtiPodleUdaju2(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, rosNETOsobaFiltr, kodPravniForma);
        }

        public RosNetOsobaSeznam RosCtiPodleUdaju(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RosNETOsobaFiltr rosNETOsobaFiltr)
        {
            return base.Channel.RosCtiPodleUdaju(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, rosNETOsobaFiltr);
        }

        public RosNetOsoba RosCtiICO(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOlinePristup, int ico, enPriznakVyuziti priznakVyuziti)
        {
            return base.Channel.RosCtiICO(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOlinePristup, ico, priznakVyuziti);
        }

        public RosNetOsobaSeznam RosCtiPodleUdajuPOsAdresou(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int adresniMistoKod, RosNETOsobaFiltr rosNETOsobaFiltr)
        {
            return base.Channel.RosCtiPodleUdajuPOsAdresou(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresniMistoKod, rosNETOsobaFiltr);
        }
        public RosNetOsobaSeznam RosCtiSeznamZmen(PrihlasovaciToken prihlasovaciToken, string agenda, string cinnost, string duvodUcel, string kodAplikace, DateTime datumNotifikaceOd, DateTime? datumNotifikaceDo)
        {
            return base.Channel.RosCtiSeznamZmen(prihlasovaciToken, agenda, cinnost, duvodUcel, kodAplikace, datumNotifikaceOd, datumNotifikaceDo);
        }

        public RuianNetUliceSeznam RuianVyhledejPrvekUlice(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetUliceFiltr ruianNetUliceFiltr)
        {
            return base.Channel.RuianVyhledejPrvekUlice(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup, ruianNetUliceFiltr);
        }
        public RuianNetCastObceSeznam RuianVyhledejPrvekCastObce(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetCastObceFiltr ruianNetCastObceFiltr)
        {
            return base.Channel.RuianVyhledejPrvekCastObce(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup, ruianNetCastObceFiltr);
        }

        public RuianNetObecSeznam RuianVyhledejPrvekObec(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetObecFiltr ruianNetObecFiltr)
        {
            return base.Channel.RuianVyhledejPrvekObec(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup, ruianNetObecFiltr);
        }

        public RuianNetMOMCSeznam RuianVyhledejPrvekMOMC(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetMOMCFiltr ruianNetMOMCFiltr)
        {
            return base.Channel.RuianVyhledejPrvekMOMC(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup, ruianNetMOMCFiltr);
        }
        public RuianNetOkresSeznam RuianVyhledejPrvekOkres(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetOkresFiltr ruianNetOkresFiltr)
        {
            return base.Channel.RuianVyhledejPrvekOkres(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup, ruianNetOkresFiltr);
        }

        public OrgPrihlasAifoResult OrgPrihlasAIFO(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, Guid aifo)
        {
            return base.Channel.OrgPrihlasAIFO(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, aifo);
        }

        public Status OrgOdhlasAIFO(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, Guid aifo)
        {
            return base.Channel.OrgOdhlasAIFO(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, aifo);
        }
        public ServiceInfoStatus ServiceInfo()
        {
            return base.Channel.ServiceInfo();
        }

        public AiseoNetOsobaSeznam AiseoCtiPodleUdaju(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, AiseoNetOsobaFiltr aiseoNETOsobaFiltr)
        {
            return base.Channel.AiseoCtiPodleUdaju(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, aiseoNETOsobaFiltr);
        }
        public AiseoNetOsoba AiseoCtiAifo(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, Guid aifo)
        {
            return base.Channel.AiseoCtiAifo(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, aifo);
        }
    }
}
