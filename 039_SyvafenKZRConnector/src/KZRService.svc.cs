/*
 * Exposes the KZR connector operations (RUIAN address searches, ROB and ROS reads and change
 * lists, AIFO mapping, AISV registration and configuration, AISEO reads) as one facade. Almost
 * every call follows the same path: build a TraceLog, write one trace line with the employee id
 * from the login token and the call's context values, construct a fresh Factory from the token,
 * and return whatever that Factory method returns. The class has no fields, and each request gets
 * its own Factory, so calls share no state and need no particular order. Exceptions raised inside
 * each try block are not rethrown; they become a result object whose Status comes from
 * dejChybovyStatus, so callers must inspect Status rather than catch exceptions.
 * RobCtiSeznamNeplatneAifo goes to the static Service class instead of a Factory, and ServiceInfo
 * does no tracing or delegation at all.
 */
using System;
using Syvafen.Core;
using Syvafen.IDM.Business;
using Syvafen.KZR.Connector.Business;
using static Syvafen.KZR.Connector.Service;
using Syvafen.IDM.Connector;

namespace Syvafen.KZR.Connector
{
    /// <summary>
    /// Service pro komunikaci s KZR Backend service
    /// </summary>
    internal sealed class KZRService : IFactory
    {
        /// <summary>
        /// Systemove zalogujeme chybovy stav a nasledne vraci mu objekt status s chybovym kodem a popisem stavu
        /// </summary>
        /// <param name="ex">Exception, ktera vznikla v programu</param>
        /// <returns>Status</returns>
        private Status dejChybovyStatus(Exception ex)
        {
            // The exception is traced before the status is built, so the failure is recorded even
            // when the caller ignores the returned Status.
            TraceLog traceLog = new TraceLog();
            traceLog.TraceException(ex, "KZRService.ChybovyStatus", enTraceLineType.Trace);
            // PopisStavu holds ex.ToString(), which in .NET includes the exception type, the
            // message, any inner exceptions and the stack trace, not just the message. Every
            // failure maps to the single code enStav.ChybaObecna, so Stav alone does not tell one
            // kind of failure from another.
            return new Status() { Stav = enStav.ChybaObecna, PopisStavu = ex.ToString() };
        }//dejChybovyStatus

        #region RUIAN

       
        /// <summary>
        /// Searches address points by filter and is the template for the wrappers below. The
        /// agenda, activity, purpose, application code and online flag are traced and then
        /// forwarded, without the token, to a Factory built from the token. The filter object is
        /// forwarded but never written to the trace.
        /// </summary>
        public RuianNetAdresaSeznam RuianVyhledejPrvekAdresniMisto(PrihlasovaciToken prihlasovaciToken, string agenda, 
            string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr)
        {
            // The TraceLog is created before the try, so only exceptions raised after this line
            // are turned into an error result.
            TraceLog traceLog = new TraceLog();
            try
            {
                
                // This is the first read of the token. A null prihlasovaciToken therefore throws
                // NullReferenceException inside the try and reaches the caller as an error list,
                // not as an exception.
                traceLog.TraceAction(string.Format("WSRuianVyhledejPrvekAdresniMisto {0} {1} {2} {3} {4} {5} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOlinePristup), "KZRService.RuianVyhledejPrvekAdresniMisto", enTraceLineType.Trace);
                
                // The Factory is built per call and bound to the token at construction, which is
                // why its methods take only the request's context values and not the token.
                Factory factory = new Factory(prihlasovaciToken);
                // On success the Factory's result is returned as is, including whatever Status the
                // Factory set on it.
                return factory.RuianVyhledejPrvekAdresniMisto(agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOlinePristup, ruianNetAdresaFiltr);
            }
            catch (Exception ex)
            {
                // On failure the caller gets a new list object with only Status assigned. Code
                // that reads the result items must check Status first.
                return new RuianNetAdresaSeznam()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RuianVyhledejPrvekAdresniMisto


        /// <summary>
        /// Street search with the same flow as the address-point search, but without kodAplikace:
        /// neither the trace line nor the Factory call receives an application code.
        /// </summary>
        public RuianNetUliceSeznam RuianVyhledejPrvekUlice(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetUliceFiltr ruianNetUliceFiltr)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                
                // The format has five placeholders, and {4} prints the online-access flag as True
                // or False.
                traceLog.TraceAction(string.Format("WSRuianVyhledejPrvekUlice {0} {1} {2} {3} {4} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup), "KZRService.RuianVyhledejPrvekUlice", enTraceLineType.Trace);
                
                Factory factory = new Factory(prihlasovaciToken);
                return factory.RuianVyhledejPrvekUlice(agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup, ruianNetUliceFiltr);
            }
            catch (Exception ex)
            {
                return new RuianNetUliceSeznam()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RuianVyhledejPrvekUlice


        /// <summary>
        /// Searches parts of a municipality. Its parameter list matches the street search exactly;
        /// only the filter and result types differ.
        /// </summary>
        public RuianNetCastObceSeznam RuianVyhledejPrvekCastObce(PrihlasovaciToken prihlasovaciToken, string agenda, 
            string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetCastObceFiltr ruianNetCastObceFiltr)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                // The filter is not part of the trace, so two searches with different filters
                // produce identical trace lines.
                traceLog.TraceAction(string.Format("WSRuianVyhledejPrvekCastObce {0} {1} {2} {3} {4} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup), "KZRService.RuianVyhledejPrvekCastObce", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.RuianVyhledejPrvekCastObce(agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup, ruianNetCastObceFiltr);
            }
            catch (Exception ex)
            {
                return new RuianNetCastObceSeznam()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RuianVyhledejPrvekCastObce


        /// <summary>
        /// Municipality search with the same contract as the other filter searches: a filter goes
        /// in, a list with a Status comes out, and a list holding only Status comes back when
        /// anything throws.
        /// </summary>
        public RuianNetObecSeznam RuianVyhledejPrvekObec(PrihlasovaciToken prihlasovaciToken, string agenda, 
            string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetObecFiltr ruianNetObecFiltr)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                
                traceLog.TraceAction(string.Format("WSRuianVyhledejPrvekObec {0} {1} {2} {3} {4} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup), "KZRService.RuianVyhledejPrvekObec", enTraceLineType.Trace);
                
                Factory factory = new Factory(prihlasovaciToken);
                return factory.RuianVyhledejPrvekObec(agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup, ruianNetObecFiltr);
            }
            catch (Exception ex)
            {
                return new RuianNetObecSeznam()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RuianVyhledejPrvekObec


        /// <summary>
        /// Search for MOMC elements, shaped exactly like the municipality search apart from the
        /// filter and result types.
        /// </summary>
        public RuianNetMOMCSeznam RuianVyhledejPrvekMOMC(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, 
            string duvodUcel, bool jePozadovanOlinePristup, RuianNetMOMCFiltr ruianNetMOMCFiltr)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSRuianVyhledejPrvekMOMC {0} {1} {2} {3} {4} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup), "KZRService.RuianVyhledejPrvekMOMC", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.RuianVyhledejPrvekMOMC(agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup, ruianNetMOMCFiltr);
            }
            catch (Exception ex)
            {
                return new RuianNetMOMCSeznam()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RuianVyhledejPrvekMOMC


        /// <summary>
        /// District search. It follows the same five-value trace and forwards the same arguments as
        /// the municipality search.
        /// </summary>
        public RuianNetOkresSeznam RuianVyhledejPrvekOkres(PrihlasovaciToken prihlasovaciToken, string agenda, 
            string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetOkresFiltr ruianNetOkresFiltr)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                
                traceLog.TraceAction(string.Format("WSRuianVyhledejPrvekOkres {0} {1} {2} {3} {4} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup), "KZRService.RuianVyhledejPrvekOkres", enTraceLineType.Trace);
                
                Factory factory = new Factory(prihlasovaciToken);
                return factory.RuianVyhledejPrvekOkres(agenda, agendovaCinnost, duvodUcel, jePozadovanOlinePristup, ruianNetOkresFiltr);
            }
            catch (Exception ex)
            {
                return new RuianNetOkresSeznam()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RuianVyhledejPrvekOkres

        /// <summary>
        /// Reads a single address point by its numeric id instead of a filter. formatAdresy,
        /// kodAplikace and the online flag are forwarded in that order after the id. Neither
        /// idAdresnihoMista nor formatAdresy appears in the trace line.
        /// </summary>
        public RuianNetAdresa RuianCtiPrvekAdresniMisto(PrihlasovaciToken prihlasovaciToken, string agenda,
            string cinnost, string duvodUcel, int idAdresnihoMista, enFormatAdresy formatAdresy, string kodAplikace, bool jePozadovanOnlinePristup)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                
                traceLog.TraceAction(string.Format("WSRuianCtiPrvekAdresniMisto {0} {1} {2} {3} {4} {5} ",
                    prihlasovaciToken.IdZamestnanec, agenda, cinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup), "KZRService.RuianCtiPrvekAdresniMisto", enTraceLineType.Trace);
                
                Factory factory = new Factory(prihlasovaciToken);
                return factory.RuianCtiPrvekAdresniMisto(agenda, cinnost, duvodUcel, idAdresnihoMista, formatAdresy, kodAplikace, jePozadovanOnlinePristup);
            }
            catch (Exception ex)
            {
                // The error result is a single address object, not a list, and only its Status is
                // assigned.
                return new RuianNetAdresa()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RuianCtiPrvekAdresniMisto

        #endregion RUIAN

        #region AIFO ZUIS


        /// <summary>
        /// Takes only the token. The trace records the employee id and KodAis from it, and the
        /// Factory method receives no further arguments.
        /// </summary>
        public RuianDatum RuianDejDatumAktualLU(PrihlasovaciToken prihlasovaciToken)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                // KodAis is traced here and in the other date query instead of the agenda values,
                // because these calls carry no agenda context.
                traceLog.TraceAction(string.Format("WSRuianDejDatumAktualnostiLU {0} {1}", prihlasovaciToken.IdZamestnanec, prihlasovaciToken.KodAis),
                    "KZRService.RuianDejDatumAktualLU", enTraceLineType.Trace);
                Factory factory = new Factory(prihlasovaciToken);
                return factory.RuianDejDatumAktualLU();
            }
            catch (Exception ex)
            {
                return new RuianDatum()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RuianDejDatumAktualLU

        /// <summary>
        /// This is the only wrapper whose token comes last. The name and code of the district and
        /// of the municipality are all forwarded as given. okresKod and obecKod are nullable, so
        /// any mix of nulls, including all four filters empty, reaches the Factory from here.
        /// </summary>
        public RuianNetAdresaSeznamAktual RuianDejSeznamAdresnichMistAktualOdData(DateTime datumAktualizaceOd,  string okresNazev,  int? okresKod,  string obecNazev,  int? obecKod, PrihlasovaciToken prihlasovaciToken)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                // datumAktualizaceOd is written into the second TraceAction argument, the source
                // label, rather than into the message. string.Format renders it in the current
                // culture's default DateTime format.
                traceLog.TraceAction(string.Format("WSRuianDejSeznamAdresnichMistAktualOdData {0} {1}", prihlasovaciToken.IdZamestnanec, prihlasovaciToken.KodAis),
                    string.Format("KZRService.RuianDejSeznamAdresnichMistAktualOdData {0}", datumAktualizaceOd), enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.RuianDejSeznamAdresnichMistAktualOdData (datumAktualizaceOd, okresNazev, okresKod, obecNazev, obecKod);
            }
            catch (Exception ex)
            {
                return new RuianNetAdresaSeznamAktual()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }


        /// <summary>
        /// Searches ROB persons by combining an address filter with a person filter. Both filters
        /// are forwarded to the Factory, and neither is traced.
        /// </summary>
        public RobNETOsobaSeznam RobCtiPodleUdaju(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RobNETOsobaFiltr robNETOsobaFiltr)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSRobCtiPodleUdaju {0} {1} {2} {3} {4} {5} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup), "KZRService.RobCtiPodleUdaju", enTraceLineType.Trace);
                
                Factory factory = new Factory(prihlasovaciToken);
                return factory.RobCtiPodleUdaju(agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, robNETOsobaFiltr);
            }
            catch (Exception ex)
            {
                return new RobNETOsobaSeznam()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RobCtiPodleUdaju


        /// <summary>
        /// Same signature, trace fields and error handling as RobCtiPodleUdaju; only the Factory
        /// method called differs. Any difference in results therefore comes from
        /// Factory.RobCtiPodleUdaju2.
        /// </summary>
        public RobNETOsobaSeznam RobCtiPodleUdaju2(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RobNETOsobaFiltr robNETOsobaFiltr)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSRobCtiPodleUdaju2 {0} {1} {2} {3} {4} {5} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup), "KZRService.RobCtiPodleUdaju2", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.RobCtiPodleUdaju2(agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, robNETOsobaFiltr);
            }
            catch (Exception ex)
            {
                return new RobNETOsobaSeznam()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RobCtiPodleUdaju2


        /// <summary>
        /// Takes the address as an int code, adresniMistoKod, in place of an address filter. The
        /// code is forwarded but not traced.
        /// </summary>
        public RobNETOsobaSeznam RobCtiPodleUdajuFOsAdresou(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int adresniMistoKod, RobNETOsobaFiltr robNETOsobaFiltr)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSRobCtiPodleUdajuFOsAdresou {0} {1} {2} {3} {4} {5} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup), "KZRService.RobCtiPodleUdajuFOsAdresou", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.RobCtiPodleUdajuFOsAdresou(agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresniMistoKod, robNETOsobaFiltr);
            }
            catch (Exception ex)
            {
                return new RobNETOsobaSeznam()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RobCtiPodleUdajuFOsAdresou


        /// <summary>
        /// Mirrors RobCtiPodleUdajuFOsAdresou argument for argument and delegates to the Factory's
        /// second variant.
        /// </summary>
        public RobNETOsobaSeznam RobCtiPodleUdajuFOsAdresou2(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int adresniMistoKod, RobNETOsobaFiltr robNETOsobaFiltr)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSRobCtiPodleUdajuFOsAdresou2 {0} {1} {2} {3} {4} {5} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup), "KZRService.RobCtiPodleUdajuFOsAdresou2", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.RobCtiPodleUdajuFOsAdresou2(agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresniMistoKod, robNETOsobaFiltr);
            }
            catch (Exception ex)
            {
                return new RobNETOsobaSeznam()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RobCtiPodleUdajuFOsAdresou2


        /// <summary>
        /// Change list from datumNotifikaceOd to an optional datumNotifikaceDo; a null upper bound
        /// is passed on as null. This call has no online-access flag, and neither date is written
        /// to the trace.
        /// </summary>
        public RobNETOsobaSeznam RobCtiSeznamZmen(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, 
            string duvodUcel, string kodAplikace, DateTime datumNotifikaceOd, DateTime? datumNotifikaceDo)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSRobCtiSeznamZmen {0} {1} {2} {3} {4} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace), "KZRService.RobCtiSeznamZmen", enTraceLineType.Trace);
                
                Factory factory = new Factory(prihlasovaciToken);
                return factory.RobCtiSeznamZmen(agenda, agendovaCinnost, duvodUcel, kodAplikace, datumNotifikaceOd, datumNotifikaceDo);
            }
            catch (Exception ex)
            {
                return new RobNETOsobaSeznam()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RobCtiSeznamZmen


        /// <summary>
        /// Reads one ROB person by the AIFO Guid, forwarding priznakVyuziti with it. The Guid
        /// itself is not traced.
        /// </summary>
        public RobNetOsoba RobCtiAIFO(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOlinePristup,
            Guid aifo, enPriznakVyuziti priznakVyuziti)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSRobCtiAIFO {0} {1} {2} {3} {4} {5} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOlinePristup), "KZRService.RobCtiAIFO", enTraceLineType.Trace);
                
                Factory factory = new Factory(prihlasovaciToken);
                return factory.RobCtiAIFO(agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOlinePristup, aifo, priznakVyuziti);
            }
            catch (Exception ex)
            {
                // The single-person error result carries only Status, so its person data stays at
                // the type's defaults.
                return new RobNetOsoba()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RobCtiAIFO

        /// <summary>
        /// Same parameters as RobCtiAIFO, but it delegates to Factory.RobCtiAIFO2.
        /// </summary>
        public RobNetOsoba RobCtiAIFO2(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOlinePristup,
            Guid aifo, enPriznakVyuziti priznakVyuziti)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSRobCtiAIFO {0} {1} {2} {3} {4} {5} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOlinePristup), "KZRService.RobCtiAIFO", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.RobCtiAIFO2(agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOlinePristup, aifo, priznakVyuziti);
            }
            catch (Exception ex)
            {
                return new RobNetOsoba()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RobCtiAIFO2


        /// <summary>
        /// Returns RuianDatum, the same type as RuianDejDatumAktualLU, but asks the Factory's ROB
        /// counterpart. Like that method, it traces the employee id and KodAis.
        /// </summary>
        public RuianDatum RobDejDatumAktualizaceLU(PrihlasovaciToken prihlasovaciToken)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSRobDejDatumAktualizaceLU {0} {1}", prihlasovaciToken.IdZamestnanec, prihlasovaciToken.KodAis),
                    "KZRService.RobDejDatumAktualizaceLU", enTraceLineType.Trace);
                
                Factory factory = new Factory(prihlasovaciToken);
                return factory.RobDejDatumAktualizaceLU();
            }
            catch (Exception ex)
            {
                return new RuianDatum()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RobDejDatumAktualizaceLU


        /// <summary>
        /// Forwards aifo, aisCil and agendaCil to Factory.UlozMapaAifo, whose casing differs from
        /// this method's name. The result is an IszrString. The three target values are not part of
        /// the trace.
        /// </summary>
        public IszrString UlozMapaAIFO(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, string kodAplikace, Guid aifo, int aisCil, string agendaCil)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSUlozMapaAIFO {0} {1} {2} {3} {4} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace), "KZRService.UlozMapaAIFO", enTraceLineType.Trace);
                
                Factory factory = new Factory(prihlasovaciToken);
                return factory.UlozMapaAifo(agenda, agendovaCinnost, duvodUcel, kodAplikace, aifo, aisCil, agendaCil);
            }
            catch (Exception ex)
            {
                // On failure the IszrString carries only Status, so callers must check Status
                // before using its value.
                return new IszrString()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//UlozMapaAIFO

        /// <summary>
        /// Reads one ROS entry by the int ico together with priznakVyuziti. The ico is forwarded
        /// but not traced.
        /// </summary>
        public RosNetOsoba RosCtiICO(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOlinePristup, int ico, enPriznakVyuziti priznakVyuziti)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSRosCtiICO {0} {1} {2} {3} {4} {5} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOlinePristup), "KZRService.RosCtiICO", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.RosCtiICO(agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOlinePristup, ico, priznakVyuziti);
            }
            catch (Exception ex)
            {
                return new RosNetOsoba()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RosCtiICO


        /// <summary>
        /// ROS search by address filter plus ROS person filter, parallel to RobCtiPodleUdaju but
        /// with ROS result and filter types.
        /// </summary>
        public RosNetOsobaSeznam RosCtiPodleUdaju(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, 
            string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RosNETOsobaFiltr rosNETOsobaFiltr)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSRosCtiPodleUdaju {0} {1} {2} {3} {4} {5} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup), "KZRService.RosCtiPodleUdaju", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.RosCtiPodleUdaju(agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, rosNETOsobaFiltr);
            }
            catch (Exception ex)
            {
                return new RosNetOsobaSeznam()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RosCtiPodleUdaju

        /// <summary>
        /// Adds a nullable kodPravniForma, passed as the last Factory argument. A null value goes
        /// straight through without a default being applied here.
        /// </summary>
        public RosNetOsobaSeznam RosCtiPodleUdaju2(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost,
            string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RosNETOsobaFiltr rosNETOsobaFiltr, int? kodPravniForma)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSRosCtiPodleUdaju {0} {1} {2} {3} {4} {5} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup), "KZRService.RosCtiPodleUdaju", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.RosCtiPodleUdaju2(agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, ruianNetAdresaFiltr, rosNETOsobaFiltr , kodPravniForma);
            }
            catch (Exception ex)
            {
                return new RosNetOsobaSeznam()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RosCtiPodleUdaju2

        /// <summary>
        /// ROS search by the int address-point code, parallel to RobCtiPodleUdajuFOsAdresou.
        /// </summary>
        public RosNetOsobaSeznam RosCtiPodleUdajuPOsAdresou(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int adresniMistoKod, RosNETOsobaFiltr rosNETOsobaFiltr)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSRosCtiPodleUdajuPOsAdresou {0} {1} {2} {3} {4} {5} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup), "KZRService.RosCtiPodleUdajuPOsAdresou", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.RosCtiPodleUdajuPOsAdresou(agenda, agendovaCinnost, duvodUcel, kodAplikace, jePozadovanOnlinePristup, adresniMistoKod, rosNETOsobaFiltr);
            }
            catch (Exception ex)
            {
                return new RosNetOsobaSeznam()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RosCtiPodleUdajuPOsAdresou


        /// <summary>
        /// ROS change list with the same date contract as RobCtiSeznamZmen: a required start, an
        /// optional end, and no dates in the trace.
        /// </summary>
        public RosNetOsobaSeznam RosCtiSeznamZmen(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, 
            string duvodUcel, string kodAplikace, DateTime datumNotifikaceOd, DateTime? datumNotifikaceDo)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSRosCtiSeznamZmen {0} {1} {2} {3} {4} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace), "KZRService.RosCtiSeznamZmen", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.RosCtiSeznamZmen(agenda, agendovaCinnost, duvodUcel, kodAplikace, datumNotifikaceOd, datumNotifikaceDo);
            }
            catch (Exception ex)
            {
                return new RosNetOsobaSeznam()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RosCtiSeznamZmen


        /// <summary>
        /// First of three AisvPrihlasId overloads. The compiler chooses among them by the list's
        /// element type and by whether an out array is requested. This one returns a bare Status,
        /// so a null or empty aifoList is forwarded as is and judged by the Factory.
        /// </summary>
        public Status AisvPrihlasId(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, string kodAplikace, Guid[] aifoList)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSAisvPrihlasId {0} {1} {2} {3} {4} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace), "KZRService.AisvPrihlasId", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.AisvPrihlasId(agenda, agendovaCinnost, duvodUcel, kodAplikace, aifoList);
            }
            catch (Exception ex)
            {
                // Because the return type is Status itself, the error Status is returned directly
                // instead of being wrapped in a result object.
                return this.dejChybovyStatus(ex);
            }
        }//AisvPrihlasId
        
        /// <summary>
        /// The Factory's out array vyrazeneAifoList is handed straight back to the caller alongside
        /// the Status.
        /// </summary>
        public Status AisvPrihlasId(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, string kodAplikace, Guid[] aifoList, out Guid[] vyrazeneAifoList)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSAisvPrihlasId {0} {1} {2} {3} {4} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace), "KZRService.AisvPrihlasId", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.AisvPrihlasId(agenda, agendovaCinnost, duvodUcel, kodAplikace, aifoList, out vyrazeneAifoList);
            }
            catch (Exception ex)
            {
                // C# requires an out parameter to be assigned on every return path, and the
                // Factory may have thrown before assigning it. On an error Status the array is
                // null, and callers must check for that.
                vyrazeneAifoList = null;
                return this.dejChybovyStatus(ex);
            }
        }//AisvPrihlasId

        /// <summary>
        /// Takes ico numbers as int[] instead of AIFO Guids. Otherwise it traces and delegates like
        /// the Guid overload.
        /// </summary>
        public Status AisvPrihlasId(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, string kodAplikace, int[] icoList)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSAisvPrihlasId {0} {1} {2} {3} {4} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace), "KZRService.AisvPrihlasId", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.AisvPrihlasId(agenda, agendovaCinnost, duvodUcel, kodAplikace, icoList);
            }
            catch (Exception ex)
            {
                return this.dejChybovyStatus(ex);
            }
        }//AisvPrihlasId

        /// <summary>
        /// Returns OrgPrihlasAifoResult, which carries a jeAISV flag in addition to Status.
        /// </summary>
        public OrgPrihlasAifoResult OrgPrihlasAIFO(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, string kodAplikace, Guid aifo)
        {
            TraceLog traceLog = new TraceLog();
            try
            {                
                traceLog.TraceAction(string.Format("WSorgPrihlasAIFO {0} {1} {2} {3} {4} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace), "KZRService.orgPrihlasAIFO", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.OrgPrihlasAIFO(agenda, agendovaCinnost, duvodUcel, kodAplikace, aifo);
            }
            catch (Exception ex)
            {
                // On failure jeAISV is false. A caller that reads only the flag sees a negative
                // answer, so Status is needed to tell a failure from a genuine false.
                return new OrgPrihlasAifoResult() { 
                    Status = this.dejChybovyStatus(ex),
                    jeAISV = false
                };
            }
        }//OrgPrihlasAIFO

        /// <summary>
        /// First of three AisvOdhlasId overloads, which mirror the AisvPrihlasId set: Guid[],
        /// Guid[] with an out array, and int[].
        /// </summary>
        public Status AisvOdhlasId(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, string kodAplikace, Guid[] aifoList)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSAisvOdhlasId {0} {1} {2} {3} {4} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace), "KZRService.AisvOdhlasId", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.AisvOdhlasId(agenda, agendovaCinnost, duvodUcel, kodAplikace, aifoList);
            }
            catch (Exception ex)
            {
                return this.dejChybovyStatus(ex);
            }
        }//AisvOdhlasId

        /// <summary>
        /// In this overload the activity parameter is named cinnost. It is passed in the same
        /// position as agendovaCinnost in the other overloads.
        /// </summary>
        public Status AisvOdhlasId(PrihlasovaciToken prihlasovaciToken, string agenda, string cinnost,
            string duvodUcel, string kodAplikace, Guid[] aifoList, out Guid[] vyrazeneAifoList)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSAisvOdhlasId {0} {1} {2} {3} {4} ",
                    prihlasovaciToken.IdZamestnanec, agenda, cinnost, duvodUcel, kodAplikace), "KZRService.AisvOdhlasId", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.AisvOdhlasId(agenda, cinnost, duvodUcel, kodAplikace, aifoList, out vyrazeneAifoList);
            }
            catch (Exception ex)
            {
                // Assigned for the same out-parameter rule as in AisvPrihlasId, so the array is
                // null whenever an error Status is returned.
                vyrazeneAifoList = null;
                return this.dejChybovyStatus(ex);
            }
        }//AisvOdhlasId

        /// <summary>
        /// The ico variant of AisvOdhlasId, forwarding the int[] unchanged to the matching Factory
        /// overload.
        /// </summary>
        public Status AisvOdhlasId(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, string kodAplikace, int[] icoList)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSAisvOdhlasId {0} {1} {2} {3} {4} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace), "KZRService.AisvOdhlasId", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.AisvOdhlasId(agenda, agendovaCinnost, duvodUcel, kodAplikace, icoList);
            }
            catch (Exception ex)
            {
                return this.dejChybovyStatus(ex);
            }
        }//AisvOdhlasId

        /// <summary>
        /// Counterpart to OrgPrihlasAIFO that returns a bare Status, so no jeAISV flag is reported
        /// in either outcome.
        /// </summary>
        public Status OrgOdhlasAIFO(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, string kodAplikace, Guid aifo)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                
                traceLog.TraceAction(string.Format("WSOrgOdhlasAIFO {0} {1} {2} {3} {4} ",
                    prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace), "KZRService.OrgOdhlasAIFO", enTraceLineType.Trace);
                
                Factory factory = new Factory(prihlasovaciToken);
                return factory.OrgOdhlasAIFO(agenda, agendovaCinnost, duvodUcel, kodAplikace, aifo);
            }
            catch (Exception ex)
            {
                return this.dejChybovyStatus(ex);
            }
        }//OrgOdhlasAIFO


        #endregion AIFO ZUIS

        #region AISEO
        /// <summary>
        /// AISEO search by filter, with no online-access flag. The filter is forwarded but not
        /// traced.
        /// </summary>
        public AiseoNetOsobaSeznam AiseoCtiPodleUdaju(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, AiseoNetOsobaFiltr aiseoNETOsobaFiltr)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSAiseoCtiPodleUdaju {0} {1} {2} {3} {4} ",
                  prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace), "KZRService.AiseoCtiPodleUdaju", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.AiseoCtiPodleUdaju(agenda, agendovaCinnost, duvodUcel, kodAplikace, aiseoNETOsobaFiltr);
            }
            catch (Exception ex)
            {
                return new AiseoNetOsobaSeznam
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//AiseoCtiPodleUdaju

        /// <summary>
        /// Reads one AISEO person by AIFO Guid and returns a single AiseoNetOsoba, whose error form
        /// holds only Status.
        /// </summary>
        public AiseoNetOsoba AiseoCtiAifo(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, Guid aifo)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                traceLog.TraceAction(string.Format("WSAiseoCtiPodleUdaju {0} {1} {2} {3} {4} ",
                  prihlasovaciToken.IdZamestnanec, agenda, agendovaCinnost, duvodUcel, kodAplikace), "KZRService.AiseoCtiAifo", enTraceLineType.Trace);

                Factory factory = new Factory(prihlasovaciToken);
                return factory.AiseoCtiAifo(agenda, agendovaCinnost, duvodUcel, kodAplikace, aifo);
            }
            catch (Exception ex)
            {
                return new AiseoNetOsoba
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//AiseoCtiAifo
        #endregion AISEO


        /// <summary>
        /// The only member with no token, no trace and no try block. It returns a newly constructed
        /// ServiceInfoStatus, so anything it reports comes from that type's own construction.
        /// </summary>
        public ServiceInfoStatus ServiceInfo()
        {
            return new ServiceInfoStatus();
        }//ServiceInfo

        /// <summary>
        /// Builds no Factory. It calls the static Service.RobCtiSeznamNeplatneAifo and passes the
        /// token itself along with ais, kodAgenda and the date range. Here the TraceLog is created
        /// inside the try, so even its construction failing yields an error result.
        /// </summary>
        public RobHistorickeAifoSeznam RobCtiSeznamNeplatneAifo(PrihlasovaciToken prihlasovaciToken, int ais, string kodAgenda, DateTime datumOd, DateTime? datumDo)
        {
            try
            {
                TraceLog traceLog = new TraceLog();
                // In the interpolated string a null datumDo prints as an empty string, so an
                // open-ended range ends the trace line with a space.
                traceLog.TraceAction(
                    $"WSRobCtiSeznamNeplatneAifo {prihlasovaciToken.IdZamestnanec} {ais} {kodAgenda} {datumOd} {datumDo}",
                    "KZRService.RobCtiSeznamNeplatneAifo", enTraceLineType.Trace);
                // The explicit Service qualifier is needed. Unqualified, the name would resolve to
                // this instance method, because members of the class take precedence over those
                // imported with using static, and with the same parameter list the call would
                // recurse.
                return Service.RobCtiSeznamNeplatneAifo(prihlasovaciToken, ais, kodAgenda, datumOd, datumDo);
            }
            catch (Exception ex)
            {
                return new RobHistorickeAifoSeznam()
                {
                    Status = this.dejChybovyStatus(ex)
                };
            }
        }//RobCtiSeznamNeplatneAifo
        
        /// <summary>
        /// Traces only the employee id, nastavAisv and maxPocet; the agenda context is forwarded
        /// but not logged. No range check on maxPocet happens here, so whatever value is given,
        /// zero or negative included, reaches the Factory.
        /// </summary>
        public Status AisvNastavitKonfiguraci(PrihlasovaciToken prihlasovaciToken, string agenda,
            string agendovaCinnost, string duvodUcel, string kodAplikace, bool nastavAisv, int maxPocet)
        {
            TraceLog traceLog = new TraceLog();
            try
            {
                
                traceLog.TraceAction(
                    $"WSAisvNastavitKonfiguraci {prihlasovaciToken.IdZamestnanec} {nastavAisv} {maxPocet}",
                    "KZRService.AisvNastavitKonfiguraci", enTraceLineType.Trace);
                
                Factory factory = new Factory(prihlasovaciToken);
                return factory.AisvNastavitKonfiguraci(agenda, agendovaCinnost, duvodUcel, kodAplikace, nastavAisv, maxPocet);
            }
            catch (Exception ex)
            {
                // As with the other Status-returning calls, the error Status is returned directly,
                // with Stav set to ChybaObecna and the exception text in PopisStavu.
                return this.dejChybovyStatus(ex);
            }
        }//AisvNastavitKonfiguraci
    }
}
