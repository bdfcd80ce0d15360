/*
 * Exposes the connector's public entry points for the ROB, ROS, RUIAN, AISEO and AISV calls behind
 * one login. A constructor authenticates once, by name and password or by Active Directory domain,
 * and keeps the resulting PrihlasovaciToken. All methods except RobCtiSeznamNeplatneAifo pass this
 * token on, directly or through an overload. Plain queries forward straight to Service. The AIFO
 * and ICO reads, the mapping write and the registration calls first get a Status and an
 * AutorizacniToken from Service.AutorizaceOpravneniVytvoreniStatusu, and the registration calls
 * send their request only when that Status is OK.
 */
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.ISZR;
using Syvafen.KZR.ISZR.RobCtiAifo2;
using System;

namespace Syvafen.KZR.Connector
{
    public sealed class Factory
    {
        /// <summary>
        /// Holds the login token from authentication or from the internal constructor. It is
        /// assigned only during construction and only read afterwards.
        /// </summary>
        private PrihlasovaciToken prihlasovaciToken;
        /// <summary>
        /// Only the authentication in prihlaseniKlientskehoAisu calls this service.
        /// </summary>
        private AuthService authService = new AuthService();

        /// <summary>
        /// The parameter order (userName, password, kodAis) is what tells this overload apart from
        /// the domain login, which starts with kodAis.
        /// </summary>
        public Factory(string userName, string password, int kodAis)
        {
            // The password travels in the domainOrPassword slot, and jeDomena false selects
            // name-and-password authentication.
            prihlaseniKlientskehoAisu(userName, kodAis, password, false);
        }

        public Factory(int kodAis, string domain, string userName)
        {
            // The domain travels in the same slot as the password, and jeDomena true selects
            // AutentizacePodleActiveDir.
            prihlaseniKlientskehoAisu(userName, kodAis, domain, true);
        }

        internal Factory(PrihlasovaciToken prihlasovaciToken)
        {
            // Reuses a token obtained elsewhere and skips authentication and its state checks.
            this.prihlasovaciToken = prihlasovaciToken;
        }

        /// <summary>
        /// domainOrPassword is a domain when jeDomena is true and a password otherwise. The two
        /// AuthService calls take their arguments in different orders: domain before userName, and
        /// userName before password.
        /// </summary>
        private void prihlaseniKlientskehoAisu(string userName, int kodAis, string domainOrPassword, bool jeDomena)
        {            
            //vytvoříme instanci prihlasovaciho tokenu 

            if (jeDomena)            
                prihlasovaciToken = authService.AutentizacePodleActiveDir(domainOrPassword, userName, kodAis);                            
            else            
                prihlasovaciToken = authService.AutentizacePodleJmenaHesla(userName, domainOrPassword, kodAis);
            
            // Only these two authentication states abort construction, each with a
            // ConfigException. Any other state keeps the token and leaves the factory usable. The
            // missing-AIS-permission case is tested first, and its message includes kodAis.
            if (prihlasovaciToken.StavAutentizace == enStavAutentizace.NeniOpravneniAis)
                throw new ConfigException(String.Format("Uživatel nemá pro AIS s KodAis = {0} oprávnění.", kodAis));  

            if (prihlasovaciToken.StavAutentizace == enStavAutentizace.NeuspesnePrihlaseni)
                throw new ConfigException("Chyba při autentizaci uživatele - ověřte přihl. údaje a způsob přihlašování");
        }      

        /// <summary>
        /// Metoda vrací seznam vyhledaných AdresnichMist
        /// </summary>
         public RuianNetAdresaSeznam RuianVyhledejPrvekAdresniMisto(string agenda, string cinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr)
         {
             // Forwards the caller's arguments plus the factory's login token to Service, with no
             // authorization step in this class. The other RUIAN searches and the list queries
             // below follow the same pattern.
             return Service.RuianVyhledejPrvekAdresniMisto(agenda, cinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, prihlasovaciToken);
         }

         public RuianNetAdresa RuianCtiPrvekAdresniMisto(string agenda, string cinnost, string duvodUcel, int adresniMistoKod, enFormatAdresy formatAdresy, string kodAplikace, bool jePozadovanOnlinePristup)
         {
             return Service.RuianCtiPrvekAdresniMisto(agenda, cinnost, duvodUcel, adresniMistoKod, formatAdresy, kodAplikace, jePozadovanOnlinePristup, prihlasovaciToken);
         }

        public RuianNetUliceSeznam RuianVyhledejPrvekUlice(string agenda, string cinnost, string duvodUcel, bool jePozadovanOnlinePristup, RuianNetUliceFiltr ruianNetUliceFiltr)
        {            
            return Service.RuianVyhledejPrvekUlice(agenda, cinnost, duvodUcel, jePozadovanOnlinePristup, ruianNetUliceFiltr, prihlasovaciToken);            
        }

         public RuianNetCastObceSeznam RuianVyhledejPrvekCastObce(string agenda, string cinnost, string duvodUcel, bool jePozadovanOnlinePristup, RuianNetCastObceFiltr ruianNetCastObceFiltr)
        {
            return Service.RuianVyhledejPrvekCastObce(agenda, cinnost, duvodUcel, jePozadovanOnlinePristup, ruianNetCastObceFiltr, prihlasovaciToken);
         }

         public RuianNetMOMCSeznam RuianVyhledejPrvekMOMC(string agenda, string cinnost, string duvodUcel, bool jePozadovanOnlinePristup, RuianNetMOMCFiltr ruianNetMOMCFiltr)
        {
            return Service.RuianVyhledejPrvekMOMC(agenda, cinnost, duvodUcel, jePozadovanOnlinePristup, ruianNetMOMCFiltr, prihlasovaciToken);
        }

        public RuianNetObecSeznam RuianVyhledejPrvekObec(string agenda, string cinnost, string duvodUcel, bool jePozadovanOnlinePristup, RuianNetObecFiltr ruianNetObecFiltr)
        {
            return Service.RuianVyhledejPrvekObec(agenda, cinnost, duvodUcel, jePozadovanOnlinePristup, ruianNetObecFiltr, prihlasovaciToken);
        }

         public RuianNetOkresSeznam RuianVyhledejPrvekOkres(string agenda, string cinnost, string duvodUcel, bool jePozadovanOnlinePristup, RuianNetOkresFiltr ruianNetOkresFiltr)
        {
            return Service.RuianVyhledejPrvekOkres(agenda, cinnost, duvodUcel, jePozadovanOnlinePristup, ruianNetOkresFiltr, prihlasovaciToken);
        }

         public RuianDatum RuianDejDatumAktualLU()
         {
             // Needs no arguments beyond the factory's login token; RobDejDatumAktualizaceLU below
             // has the same shape.
             return Service.RuianDejDatumAktualLU(prihlasovaciToken);
         }

         public RuianDatum RobDejDatumAktualizaceLU()
         {
             return Service.RobDejDatumAktualizaceLU(prihlasovaciToken);
         }

         public RuianNetAdresaSeznamAktual RuianDejSeznamAdresnichMistAktualOdData(DateTime datumAktualizace, string okresNazev, int? okresKod, string obecNazev, int? obecKod)
         {
             return Service.RuianDejSeznamAdresnichMistAktualOdData(datumAktualizace, okresNazev, okresKod, obecNazev, obecKod, prihlasovaciToken);
         }

        public IszrString UlozMapaAifo(string agenda, string cinnost, string duvodUcel, string kodAplikace, Guid aifo, int aisCil, string agendaCil)
        {                       
            AutorizacniToken autorizacniToken;
            // Authorization here always requests online access. The returned Status and
            // AutorizacniToken go to Service as they are, whatever the Status's Stav.
            Syvafen.KZR.Connector.Status status = Service.AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROB, true, out autorizacniToken, prihlasovaciToken);            
            return Service.UlozMapaAifo(aifo, aisCil, agendaCil, autorizacniToken, status, prihlasovaciToken);
        }

        public RobNetOsoba RobCtiAIFO(string agenda, string cinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, Guid aifo, enPriznakVyuziti priznakVyuziti)
        {
            AutorizacniToken autorizacniToken;
            // The authorization Status is handed to Service without a check here, and
            // jePozadovanOnlinePristup is passed again as well. RosCtiICO, by contrast, checks
            // Stav before calling.
            Syvafen.KZR.Connector.Status status = Service.AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROB, jePozadovanOnlinePristup, out autorizacniToken, prihlasovaciToken);
            return Service.RobCtiAIFO(aifo, autorizacniToken, status, jePozadovanOnlinePristup, prihlasovaciToken);
        }

        public RobNetOsoba RobCtiAIFO2(string agenda, string cinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, Guid aifo, enPriznakVyuziti priznakVyuziti)
        {
            AutorizacniToken autorizacniToken;
            Syvafen.KZR.Connector.Status status = Service.AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROB, jePozadovanOnlinePristup, out autorizacniToken, prihlasovaciToken);
            // Same flow as RobCtiAIFO, but forwarded to Service.RobCtiAIFO2.
            return Service.RobCtiAIFO2(aifo, autorizacniToken, status, jePozadovanOnlinePristup, prihlasovaciToken);
        }

        public RobNETOsobaSeznam RobCtiSeznamZmen(string agenda, string cinnost, string duvodUcel, string kodAplikace, DateTime datumNotifikaceOd, DateTime? datumNotifikaceDo)
        {
            // datumNotifikaceDo is nullable and passed through unchanged, so Service decides how
            // an open end of the notification window is handled.
            return Service.RobCtiSeznamZmen(agenda, cinnost, duvodUcel, kodAplikace, datumNotifikaceOd, datumNotifikaceDo, prihlasovaciToken);
        }

        public RosNetOsoba RosCtiICO(string agenda, string cinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int ico, enPriznakVyuziti priznakVyuziti)
        {
            // Created up front so that a RosNetOsoba carrying the authorization Status exists even
            // when the lookup is not run.
            RosNetOsoba rosNETOsoba = new RosNetOsoba();
            AutorizacniToken autorizacniToken;
            rosNETOsoba.Status = Service.AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROS, jePozadovanOnlinePristup, out autorizacniToken, prihlasovaciToken);
            // Only an OK Status triggers the ICO lookup. The placeholder is then replaced entirely
            // by whatever Service returns, and Service receives the OK Status.
            if (rosNETOsoba.Status.Stav == enStav.OK)
                rosNETOsoba = Service.RosCtiICO(ico, autorizacniToken, rosNETOsoba.Status, jePozadovanOnlinePristup, prihlasovaciToken);

            //vrací se vždy
            return rosNETOsoba;           
        }

        public RosNetOsobaSeznam RosCtiPodleUdaju(string agenda, string cinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RosNETOsobaFiltr rosNETOsobaFiltr)
        {
            return Service.RosCtiPodleUdaju(agenda, cinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, rosNETOsobaFiltr, prihlasovaciToken);
        }

        public RosNetOsobaSeznam RosCtiPodleUdaju2(string agenda, string cinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RosNETOsobaFiltr rosNETOsobaFiltr, int? kodPravniForma)
        {
            // Same as RosCtiPodleUdaju, plus kodPravniForma, which may be null.
            return Service.RosCtiPodleUdaju2(agenda, cinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, rosNETOsobaFiltr, kodPravniForma, prihlasovaciToken);
        }
                               
        public RosNetOsobaSeznam RosCtiPodleUdajuPOsAdresou(string agenda, string cinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int adresniMistoKod, RosNETOsobaFiltr rosNETOsobaFiltr)
        {
            // Takes the address as a single adresniMistoKod rather than a RuianNetAdresaFiltr;
            // RobCtiPodleUdajuFOsAdresou does the same for persons.
            return Service.RosCtiPodleUdajuPOsAdresou(agenda, cinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresniMistoKod, rosNETOsobaFiltr, prihlasovaciToken);
        }

        public RosNetOsobaSeznam RosCtiSeznamZmen(string agenda, string cinnost, string duvodUcel, string kodAplikace, DateTime datumNotifikaceOd, DateTime? datumNotifikaceDo)
        {
            return Service.RosCtiSeznamZmen(agenda, cinnost, duvodUcel, kodAplikace, datumNotifikaceOd, datumNotifikaceDo, prihlasovaciToken);
        }

        public RobNETOsobaSeznam RobCtiPodleUdaju(string agenda, string cinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RobNETOsobaFiltr robNETOsobaFiltr)
        {
            return Service.RobCtiPodleUdaju(agenda, cinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, robNETOsobaFiltr, prihlasovaciToken);
        }

        public RobNETOsobaSeznam RobCtiPodleUdaju2(string agenda, string cinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RobNETOsobaFiltr robNETOsobaFiltr)
        {
            return Service.RobCtiPodleUdaju2(agenda, cinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, robNETOsobaFiltr, prihlasovaciToken);
        }
        
        public RobNETOsobaSeznam RobCtiPodleUdajuFOsAdresou(string agenda, string cinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int adresniMistoKod, RobNETOsobaFiltr robNETOsobaFiltr)
        {
            return Service.RobCtiPodleUdajuFOsAdresou(agenda, cinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresniMistoKod, robNETOsobaFiltr, prihlasovaciToken);
        }

        public RobNETOsobaSeznam RobCtiPodleUdajuFOsAdresou2(string agenda, string cinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int adresniMistoKod, RobNETOsobaFiltr robNETOsobaFiltr)
        {
            // Forwards to Service.RobCtiPodleUdaju2FOsAdresou, whose name puts the 2 before
            // FOsAdresou, unlike this method.
            return Service.RobCtiPodleUdaju2FOsAdresou(agenda, cinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresniMistoKod, robNETOsobaFiltr, prihlasovaciToken);
        }
        #region AisvPrihlasId
        public Connector.Status AisvPrihlasId(string agenda, string cinnost, string duvodUcel, string kodAplikace, System.Guid[] aifoList)
        {
            Connector.Status statusFinal = new Status();
            statusFinal.Stav = enStav.OK;

            AutorizacniToken autorizacniToken;
            // Authorization is always for the ROB register with online access. On OK the list is
            // sent, and the AIFOs the sender reports in aifoNA are dropped; callers who need them
            // use the out overload. The return value is the authorization Status, not an outcome
            // of the send.
            Connector.Status status = Service.AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROB, true, out autorizacniToken, prihlasovaciToken);
            if (status.Stav == enStav.OK) 
            {
                Guid[] aifoNA;
                ZpracovaniAisvPrihlasId.PosliZadost(prihlasovaciToken, autorizacniToken, aifoList, out aifoNA);
            }
            return status;
        }
        public Connector.Status AisvPrihlasId(string agenda, string cinnost, string duvodUcel, string kodAplikace, System.Guid[] aifoList, out Guid[] vyrazeneAifoList)
        {
            Connector.Status statusFinal = new Status();
            statusFinal.Stav = enStav.OK;

            AutorizacniToken autorizacniToken;
            Connector.Status status = Service.AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROB, true, out autorizacniToken, prihlasovaciToken);
            // On OK the sender fills vyrazeneAifoList. Otherwise the list is set to null before
            // returning, so a null list means the request was never sent.
            if (status.Stav == enStav.OK)
            {
                ZpracovaniAisvPrihlasId.PosliZadost(prihlasovaciToken, autorizacniToken, aifoList, out vyrazeneAifoList);
                return status;
            }
            
            vyrazeneAifoList = null;
            return status;
        }

        public Connector.Status AisvPrihlasId(string agenda, string cinnost, string duvodUcel, string kodAplikace, int[] icoList)
        {
            Connector.Status statusFinal = new Status();
            statusFinal.Stav = enStav.OK;

            AutorizacniToken autorizacniToken;
            Connector.Status status = Service.AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROB, true, out autorizacniToken, prihlasovaciToken);
            if (status.Stav == enStav.OK)
                ZpracovaniAisvPrihlasId.PosliZadost(prihlasovaciToken, autorizacniToken, icoList);
            return status;
        }

        public Connector.Status AisvPrihlasId(string agenda, string cinnost, string duvodUcel, string kodAplikace, System.Guid aifo)
        {
            // Wraps the single AIFO in a one-element array, so authorization and sending run once
            // through the array overload; the ICO overload below does the same.
            return AisvPrihlasId(agenda, cinnost, duvodUcel, kodAplikace, new Guid[]{ aifo});          
        }

        public Connector.Status AisvPrihlasId(string agenda, string cinnost, string duvodUcel, string kodAplikace, int ico)
        {
            return AisvPrihlasId(agenda, cinnost, duvodUcel, kodAplikace, new int[] { ico });
        }
        #endregion

        public OrgPrihlasAifoResult OrgPrihlasAIFO(string agenda, string cinnost, string duvodUcel, string kodAplikace, System.Guid aifo)
        {
            Connector.Status statusFinal = new Status();
            statusFinal.Stav = enStav.OK;

            AutorizacniToken autorizacniToken;
            // Authorization runs here first. On OK with AISV enabled, the call goes to
            // AisvPrihlasId, which authorizes again, and its Status becomes the result with jeAISV
            // true. Otherwise the request goes to ZpracovaniOrgPrihlasAifo.
            Connector.Status status = Service.AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROB, true, out autorizacniToken, prihlasovaciToken);
            if (status.Stav == enStav.OK)
            {
                // A new ApplicationConfig is constructed on each call to choose between the two
                // paths.
                if (new ApplicationConfig().AISV)                    
                    return new OrgPrihlasAifoResult() { Status = AisvPrihlasId(agenda, cinnost, duvodUcel, kodAplikace, aifo), jeAISV = true };                    
                
                else                    
                    ZpracovaniOrgPrihlasAifo.PosliZadost(prihlasovaciToken, autorizacniToken, aifo);

            }
            // Reached both after a failed authorization and after a direct request. jeAISV false
            // marks that the AISV path was not taken, and Status holds the authorization result in
            // both cases.
            return new OrgPrihlasAifoResult() { Status = status, jeAISV = false };
        }

        #region AisOdhlasId

        public Connector.Status AisvOdhlasId(string agenda, string cinnost, string duvodUcel, string kodAplikace, System.Guid[] aifoList)
        {
            Connector.Status statusFinal = new Status();
            statusFinal.Stav = enStav.OK;
            AutorizacniToken autorizacniToken;
            // Mirrors AisvPrihlasId with ZpracovaniAisvOdhlasId as the sender: ROB authorization
            // with online access, a send only on OK, aifoNA discarded, and the authorization
            // Status returned.
            Connector.Status status = Service.AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROB, true, out autorizacniToken, prihlasovaciToken);
            if (status.Stav == enStav.OK)
            {
                Guid[] aifoNA;
                ZpracovaniAisvOdhlasId.PosliZadost(prihlasovaciToken, autorizacniToken, aifoList, out aifoNA);
            }
            return status;
        }

        public Connector.Status AisvOdhlasId(string agenda, string cinnost, string duvodUcel, string kodAplikace, System.Guid[] aifoList, out Guid[] vyrazeneAifoList)
        {
            Connector.Status statusFinal = new Status();
            statusFinal.Stav = enStav.OK;
            AutorizacniToken autorizacniToken;
            Connector.Status status = Service.AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROB, true, out autorizacniToken, prihlasovaciToken);
            if (status.Stav == enStav.OK)
            {
                ZpracovaniAisvOdhlasId.PosliZadost(prihlasovaciToken, autorizacniToken, aifoList, out vyrazeneAifoList);
                return status;
            }

            // Same contract as the registration overload: vyrazeneAifoList is null exactly when
            // the request was not sent.
            vyrazeneAifoList = null;
            return status;
        }

        public Connector.Status AisvOdhlasId(string agenda, string cinnost, string duvodUcel, string kodAplikace, int[] icoList)
        {
            Connector.Status statusFinal = new Status();
            statusFinal.Stav = enStav.OK;
            AutorizacniToken autorizacniToken;
            Connector.Status status = Service.AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROB, true, out autorizacniToken, prihlasovaciToken);
            if (status.Stav == enStav.OK)
                ZpracovaniAisvOdhlasId.PosliZadost(prihlasovaciToken, autorizacniToken, icoList);
            return status;
        }

        public Connector.Status AisvOdhlasId(string agenda, string cinnost, string duvodUcel, string kodAplikace, System.Guid aifo)
        {
            return AisvOdhlasId(agenda, cinnost, duvodUcel, kodAplikace, new Guid[] { aifo });
        }

        public Connector.Status AisvOdhlasId(string agenda, string cinnost, string duvodUcel, string kodAplikace, int ico)
        {
            return AisvOdhlasId(agenda, cinnost, duvodUcel, kodAplikace, new int[] { ico });
        }
        #endregion

        public Connector.Status OrgOdhlasAIFO(string agenda, string cinnost, string duvodUcel, string kodAplikace, Guid aifo)
        {
            Connector.Status statusFinal = new Status();
            statusFinal.Stav = enStav.OK;

            AutorizacniToken autorizacniToken;
            // Unlike OrgPrihlasAIFO, the AISV branch returns the Status of AisvOdhlasId directly,
            // so the return value does not show which path ran.
            Connector.Status status = Service.AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, duvodUcel, kodAplikace, enRegistr.ROB, true, out autorizacniToken, prihlasovaciToken);
            if (status.Stav == enStav.OK)
            {                
                if (new ApplicationConfig().AISV)                                         
                    return AisvOdhlasId(agenda, cinnost, duvodUcel, kodAplikace, aifo);                                                   
                
                else                    
                    ZpracovaniOrgOdhlasAifo.PosliZadost(prihlasovaciToken, autorizacniToken, aifo);
                
            }
            return status;
        }

        public AiseoNetOsobaSeznam AiseoCtiPodleUdaju(string agenda, string cinnost, string duvodUcel, string kodAplikace, AiseoNetOsobaFiltr aiseoNETOsobaFiltr)
        {
            // The agenda details go to Service as arguments, and no authorization step runs in
            // this class.
            return Service.AiseoCtiPodleUdaju(agenda, cinnost, duvodUcel, kodAplikace, aiseoNETOsobaFiltr, prihlasovaciToken);
        }

        public AiseoNetOsoba AiseoCtiAifo(string agenda, string cinnost, string duvodUcel, string kodAplikace, Guid aifo)
        {
            return Service.AiseoCtiAifo(agenda, cinnost, duvodUcel, kodAplikace, aifo, prihlasovaciToken);
        }
                        
        public RobHistorickeAifoSeznam RobCtiSeznamNeplatneAifo(PrihlasovaciToken prihlasovaciToken, int ais, string kodAgenda, DateTime datumOd, DateTime? datumDo)
        {
            // Uses the prihlasovaciToken argument, which hides the field of the same name. The
            // factory's own login token is not involved, so callers must supply a token.
            return Service.RobCtiSeznamNeplatneAifo(prihlasovaciToken, ais, kodAgenda, datumOd, datumDo);
        }
       
        /// <summary>
        /// Nastavení konfigurace AISV
        /// </summary>
        /// <param name="agenda">Agenda používající metodu nebo jiná agenda.</param>
        /// <param name="cinnost">Činnost vykonávaná na úrovni agendy nebo jiná činnost.</param>
        /// <param name="duvodUcel">Důvod využívání IDM nebo jiný důvod.</param>
        /// <param name="kodAplikace">Kód agendového systému používající metodu.</param>
        /// <param name="nastavAisv">Použití služeb AISV</param>
        /// <param name="maxPocet">Maximální počet notifikací pro při/odhlášení (100-1000)</param>
        /// <returns>Status o výsledku zpracování.</returns>
        public Status AisvNastavitKonfiguraci(string agenda, string cinnost, string duvodUcel,
            string kodAplikace, bool nastavAisv, int maxPocet)
        {
            Status statusFinal = new Status();

            AutorizacniToken autorizacniToken;
            // On failure, the authorization Status keeps its Stav but its PopisStavu is replaced
            // by the AISV-specific message before it is returned.
            Connector.Status status = Service.AutorizaceOpravneniVytvoreniStatusu(agenda, cinnost, 
                    duvodUcel, kodAplikace, enRegistr.ROB, true, out autorizacniToken, prihlasovaciToken);
                       
            if (status.Stav != enStav.OK)
            {
                status.PopisStavu = "Nemáte oprávnění k nastavení konfigurace AISV.";
                return status;
            }

            // Stav is set to OK before validation, so the success paths only need to set
            // PopisStavu.
            statusFinal.Stav = enStav.OK;

            try
            {

                #region Implementace metody
                // Bounds are inclusive: 100 and 1000 pass, while 99 or 1001 give ChybaData without
                // touching the configuration.
                if (maxPocet < 100 || maxPocet > 1000)
                {
                    statusFinal.Stav = enStav.ChybaData;
                    statusFinal.PopisStavu = "Max. počet pro při/odhlášení k notifikacím musí být číslo v rozsahu 100 - 1000.";
                    return statusFinal;
                }

                ApplicationConfig appCfg = new ApplicationConfig();
                // Saves only when either value differs. For example, with AISV true and AISVMax
                // 500 already set, a request for true and 500 takes the else branch and writes
                // nothing.
                if (appCfg.AISV != nastavAisv || appCfg.AISVMax != maxPocet)
                {
                    appCfg.AISV = nastavAisv;
                    appCfg.AISVMax = maxPocet;
                    // Runs after both values are assigned, so one Ulozit call covers both changes.
                    appCfg.Ulozit();
                    statusFinal.PopisStavu = "Konfigurace AISV byla úspěšně aktualizována.";
                }
                else
                {
                    statusFinal.PopisStavu = "Konfigurace AISV je již nastavena na požadované hodnoty.";
                }
                #endregion
            }
            catch (Exception ex)
            {
                // Any exception from building, comparing or saving the configuration becomes
                // ChybaObecna, with the exception message appended, instead of propagating.
                statusFinal.Stav = enStav.ChybaObecna;
                statusFinal.PopisStavu = "Chyba při nastavení konfigurace AISV: " + ex.Message;
            }

            return statusFinal;
        }
    }
}
