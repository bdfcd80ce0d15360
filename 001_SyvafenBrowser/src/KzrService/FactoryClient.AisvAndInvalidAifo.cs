using Syvafen.IDM.Business;
using Syvafen.KZR.Connector;
using Syvafen.KZR.Connector.Business;
using System;

namespace Syvafen.Browser.KzrService
{
    // The operations of the KZR service contract (039 IFactory) that the client generated here did not hold.
    public partial class FactoryClient
    {
        public Status AisvPrihlasId(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, Guid[] aifoList)
        {
            return base.Channel.AisvPrihlasId(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, aifoList);
        }

        public Status AisvPrihlasId(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, Guid[] aifoList, out Guid[] vyrazeneAifoList)
        {
            return base.Channel.AisvPrihlasId(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, aifoList, out vyrazeneAifoList);
        }

        public Status AisvPrihlasId(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, int[] icoList)
        {
            return base.Channel.AisvPrihlasId(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, icoList);
        }

        public Status AisvOdhlasId(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, Guid[] aifoList)
        {
            return base.Channel.AisvOdhlasId(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, aifoList);
        }

        public Status AisvOdhlasId(PrihlasovaciToken prihlasovaciToken, string agenda, string cinnost, string duvodUcel, string kodAplikace, Guid[] aifoList, out Guid[] vyrazeneAifoList)
        {
            return base.Channel.AisvOdhlasId(prihlasovaciToken, agenda, cinnost, duvodUcel, kodAplikace, aifoList, out vyrazeneAifoList);
        }

        public Status AisvOdhlasId(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, int[] icoList)
        {
            return base.Channel.AisvOdhlasId(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, icoList);
        }

        public Status AisvNastavitKonfiguraci(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool nastavAisv, int maxPocet)
        {
            return base.Channel.AisvNastavitKonfiguraci(prihlasovaciToken, agenda, agendovaCinnost, duvodUcel, kodAplikace, nastavAisv, maxPocet);
        }

        public RobHistorickeAifoSeznam RobCtiSeznamNeplatneAifo(PrihlasovaciToken prihlasovaciToken, int ais, string kodAgenda, DateTime datumOd, DateTime? datumDo)
        {
            return base.Channel.RobCtiSeznamNeplatneAifo(prihlasovaciToken, ais, kodAgenda, datumOd, datumDo);
        }
    }
}
