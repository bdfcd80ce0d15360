/*
 * Keeps the local agendas, their activities, and each application's permissions and agenda roles
 * in line with ISZR/RPP web service replies for the AIS named in the login token. The constructor
 * stores the token and loads that AIS into static fields, so the shared token and AIS are whatever
 * the most recent instance set. The agenda update methods fetch the agenda list, save each agenda,
 * then request its detail. In the asynchronous mode a reply callback fills a static concurrent
 * dictionary, and a polling loop drains it inside one transaction. The permission methods compare
 * local agendas with the OVM competence list, and the matrix methods query per-activity item
 * permissions to disable access or rebuild attribute masks. Progress goes out through
 * ProgressEvent, and a non-empty status text from dejTextChybyStatusu stops a method with an
 * exception.
 */
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Linq;
using System.Text;
using System.Threading;
using Syvafen.IDM.Business;
using Syvafen.IDM.Data;
using Syvafen.IDM.ISZR.RppVypisAgendu;
using Syvafen.IDM.ISZR.RppVypisAgendu6;
using Syvafen.IDM.ISZR.RppVypisOpravneni;
using Syvafen.IDM.ISZR.RppVypisOpravneni2;
using Syvafen.IDM.ISZR.RppVypisSeznamAgend;
using Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm;
using Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm3;
using Syvafen.IDM.ISZR.IszrVypisOpravneniPolozky;
using Syvafen.Core.Data;
using static Syvafen.Core.Data.SQLConfig;
using Syvafen.Core.Exceptions;
using Syvafen.Core;

namespace Syvafen.IDM.ISZR
{
    /// <summary>
    /// Třída řeší služby ISZR při aktualizaci agen a práv OVM prostřednictvím linky ISZR
    /// </summary>
    public sealed class ZpracovaniSluzebISZR
    {
        /// <summary>
        /// Progress callback signature: current position, total count and a message. It is raised
        /// only through raiseProgressEvent, which skips the call when nobody is subscribed.
        /// </summary>
        public delegate void Notify(int Poradi, int Celkem, string Napis);
        /// <summary>
        /// Static, so every instance shares one token and the most recent constructor call wins.
        /// Every ISZR request in this class and initialize read it.
        /// </summary>
        static PrihlasovaciToken _prihlasovaciToken;
        /// <summary>
        /// Built from the token in initialize.
        /// </summary>
        Zamestnanec _zam = null;
        /// <summary>
        /// Static AIS loaded in initialize by the id found for the token's AIS code. The permission
        /// methods take its applications, IdOvm and IdAis from here, so creating another instance
        /// with a different token replaces it for all instances.
        /// </summary>
        static Ais _ais = null;

        /// <summary>
        /// Hold the agenda and activity codes of the most recent agenda update call. They are
        /// assigned at the start of each AktualizaceAgendACinnosti variant.
        /// </summary>
        static string _kodAgenda = "";
        static string _kodCinnosti = "";
        /// <summary>
        /// Key is an agenda code. The value stays null while that agenda's asynchronous reply is
        /// pending and holds the reply once agendaBylaZpracovana stores it. The polling loop
        /// handles non-null entries and removes them, and it exits when the dictionary is empty.
        /// </summary>
        static ConcurrentDictionary<string, RppVypisAgendu.RppVypisAgenduResponseType> _seznamZpracovavanychAgend = null;
        /// <summary>
        /// Same pending-reply map for the version 6 agenda detail service. It is filled by
        /// agenda2BylaZpracovana and drained by the polling loop of AktualizaceAgendACinnosti_2023.
        /// </summary>
        static ConcurrentDictionary<string, RppVypisAgendu6.RppVypisAgendu6ResponseType> _seznamZpracovavanychAgend2 = null;
        /// <summary>
        /// Set by a reply callback when an asynchronous request has failed, so that the polling
        /// loop stops instead of waiting for a reply that never comes.
        /// </summary>
        static volatile bool _chybaAsynchronniOdpovedi = false;
        /// <summary>
        /// Receives progress from every long-running method here. Subscribers are called on the
        /// thread that runs the update, including inside the polling loops.
        /// </summary>
        public event Notify ProgressEvent;

        /// <summary>
        /// Konstruktor bez logování
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací token, které se použijí pro hlavní volání databáze</param>
        public ZpracovaniSluzebISZR(PrihlasovaciToken prihlasovaciToken)
        {
            // Assigned before initialize because initialize reads the AIS code from this static
            // token.
            _prihlasovaciToken = prihlasovaciToken;
            // Must complete before any update method runs, since those methods dereference _ais. A
            // failed AIS lookup surfaces here, in the constructor.
            initialize();
        }

        /// <summary>
        /// The five registers for which agenda roles are kept. Each RPP activity is checked against
        /// each register, so one activity can end up with up to five roles, one per register.
        /// </summary>
        private List<enRegistr> _seznamRegistru = new List<enRegistr>() { enRegistr.ROB, enRegistr.ROS, enRegistr.ROF, enRegistr.ROH, enRegistr.ROB_ZK };


        /// <summary>
        /// Metoda, která pro zadané OVM aktualizuje agendy a činnosti
        /// </summary>
        public void AktualizaceAgendACinnosti(string kodAgenda, string kodCinnosti, ref string duplicitniAgendy)
        {
            // Stored in the static fields. The requests below still use the parameters directly.
            _kodAgenda = kodAgenda;
            _kodCinnosti = kodCinnosti;
            // A fresh dictionary per call, so pending entries left over from an earlier run cannot
            // keep this run's polling loop waiting.
            _seznamZpracovavanychAgend = new ConcurrentDictionary<string, RppVypisAgendu.RppVypisAgenduResponseType>();
            // Cleared so that a failure flagged during a previous call does not abort this run on
            // its first poll.
            _chybaAsynchronniOdpovedi = false;


            // Reports 0 of 1 before the first, synchronous request for the agenda list.
            raiseProgressEvent(0, 1, "Načítání seznamu agend z ISZR");

            // Synchronous request for the agenda list, passing the caller's agenda and activity
            // codes.
            RppVypisSeznamAgendResponseType odpovedSeznamAgend = ZpracovaniRppVypisSeznamAgend.PosliZadost(_prihlasovaciToken, kodAgenda, kodCinnosti);

            // Any VysledekDetail in the status yields non-empty text, and that is treated as a
            // failure before anything is written.
            string chyba = dejTextChybyStatusu(odpovedSeznamAgend.OdpovedInfo);
            if (!string.IsNullOrWhiteSpace(chyba))
            {
                throw new InvalidOperationException(chyba);
            }
            else if (odpovedSeznamAgend.RppOdpoved != null && odpovedSeznamAgend.RppOdpoved.RppVypisSeznamAgendDataResponse != null)
            {
                // Reached only when the reply has a data part. Without one, the method returns
                // without writing anything.
                var dataConn = Syvafen.Core.Data.DataConnector.GetInstance(enUloziste.Default);

                // One transaction covers both phases: saving the agendas here and processing the
                // replies in the polling loop. Any exception in either phase rolls it back.
                dataConn.BeginTrans();
                try
                {

                    // One-based position of the agenda, used only for progress.
                    int cnt = 0;

                    foreach (var rppAgenda in odpovedSeznamAgend.RppOdpoved.RppVypisSeznamAgendDataResponse.Agenda)
                    {

                        cnt++;
                        string Napis = String.Format("Zpracování agendy {0}", rppAgenda.Kod);

                        // The total is the number of agendas in the reply, counted again on each
                        // pass through the loop.
                        raiseProgressEvent(cnt, odpovedSeznamAgend.RppOdpoved.RppVypisSeznamAgendDataResponse.Agenda.Count(), Napis);

                        Agenda agenda = new Agenda();

                        // The record is loaded by code first, then its name and validity are
                        // overwritten from RPP and it is saved.
                        agenda.NaplnPodleKodu(rppAgenda.Kod);
                        agenda.Nazev = rppAgenda.Nazev;
                        agenda.PlatnostOd = rppAgenda.DatumPlatnostiOd;
                        // When RPP sends no end date, PlatnostDo is set to null, so the agenda is
                        // stored with an open end.
                        if (rppAgenda.DatumPlatnostiDoSpecified)
                            agenda.PlatnostDo = rppAgenda.DatumPlatnostiDo;
                        else
                            agenda.PlatnostDo = null;
                        agenda.Ulozit();


                        // A new processor is made for each agenda. The callback is attached before
                        // the request is sent, so a reply that arrives quickly is not lost.
                        ZpracovaniRppVypisAgendu zpracovaniRppAgenda = new ZpracovaniRppVypisAgendu(_prihlasovaciToken);

                        zpracovaniRppAgenda.AgendaZpracovanaEvent += agendaBylaZpracovana;

                        // PlatnostOd.Value is safe here because PlatnostOd was just assigned from
                        // DatumPlatnostiOd.
                        zpracovaniRppAgenda.PosliZadost(kodAgenda, kodCinnosti, agenda.Kod, agenda.PlatnostOd.Value);
                        // Registers the code as pending with a null value. If the callback has
                        // already stored the reply, the key exists and the reply is kept. A code
                        // listed twice sends two requests but waits on one entry.
                        if (!_seznamZpracovavanychAgend.ContainsKey(agenda.Kod))
                            _seznamZpracovavanychAgend.TryAdd(agenda.Kod, null);
                    }
                }
                catch
                {
                    // Rolls back the agendas saved so far when saving or sending fails. The bare
                    // throw rethrows the original exception.
                    dataConn.RollbackTrans();
                    throw;
                }
                try
                {

                    // The number of distinct codes waiting. It is the total used for progress in
                    // the polling phase.
                    int pocetAgend = _seznamZpracovavanychAgend.Count();
                    int zpracovanoAgend = 0;

                    // Polling loop for the asynchronous replies. It ends when every agenda code
                    // added in the first phase has received its reply and been removed, or throws
                    // when a request has failed. The commit below runs only after that, so the
                    // agendas, their activities and the replies are all written or all rolled back
                    // together.
                    do
                    {


                        // Reports how many replies are still outstanding before each 50 ms wait.
                        raiseProgressEvent(zpracovanoAgend, pocetAgend, String.Format("...čekání na data z ISZR o agendách (zbývá {0} agend)...", _seznamZpracovavanychAgend.Count()));


                        // The wait between checks. The loop has no time limit, so it waits until
                        // every reply arrives or a failure is flagged.
                        Thread.Sleep(50);
                        // The flag is set by agendaBylaZpracovana when a null reply arrives.
                        // Throwing here leads to the rollback below.
                        if (_chybaAsynchronniOdpovedi)
                            throw new InvalidOperationException("Dotaz do ISZR na agendu se nezdařil, chyba je zapsána v provozním logu.");

                        // Count() is evaluated again on every pass. After a removal, i-- makes the
                        // next pass read the same index in a fresh ToArray snapshot, which now
                        // holds the entry that followed the removed one.
                        for (int i = 0; i < _seznamZpracovavanychAgend.Count(); i++)
                        {
                            KeyValuePair<string, RppVypisAgendu.RppVypisAgenduResponseType> item = _seznamZpracovavanychAgend.ToArray()[i];
                            if (item.Value != null)
                            {
                                // Takes the agenda code for the message from the reply itself, not
                                // from the dictionary key.
                                raiseProgressEvent(zpracovanoAgend, pocetAgend, String.Format("Zpracovávám agendu {0} (zbývá {1} agend)", item.Value.RppOdpoved.RppVypisAgenduDataResponse.Agenda.Kod, _seznamZpracovavanychAgend.Count()));

                                // Processes the stored reply. This runs on the polling thread,
                                // after the first phase has finished.
                                ZpracovaniRppVypisAgendu.ZpracujOdpoved(_prihlasovaciToken, item.Value);

                                RppVypisAgenduResponseType test = null;
                                // Removing the entry lowers Count(), which is what eventually ends
                                // the do-while. The removed value is discarded.
                                _seznamZpracovavanychAgend.TryRemove(item.Key, out test);
                                zpracovanoAgend++;

                                i--;
                            }
                        }


                    } while (_seznamZpracovavanychAgend.Count() > 0);

                    // Commits only after every registered agenda has been processed.
                    dataConn.CommitTrans();
                }
                catch
                {
                    // Undoes both phases when the polling phase fails, including the failure
                    // raised from the error flag.
                    dataConn.RollbackTrans();
                    throw;
                }
            }
        }

        /// <summary>
        /// Metoda, která pro zadané OVM aktualizuje agendy a činnosti
        /// </summary>
        public void AktualizaceAgendACinnosti(bool synchronni, string kodAgenda, string kodCinnosti, ref string duplicitniAgendy)
        {
            _kodAgenda = kodAgenda;
            _kodCinnosti = kodCinnosti;
            // In this overload the dictionary only records which codes were handled. No callback
            // fills it, because every reply is processed immediately.
            _seznamZpracovavanychAgend = new ConcurrentDictionary<string, RppVypisAgendu.RppVypisAgenduResponseType>();


            raiseProgressEvent(0, 1, "Načítání seznamu agend z ISZR");

            // Same list request and status check as the asynchronous overload.
            RppVypisSeznamAgendResponseType odpovedSeznamAgend = ZpracovaniRppVypisSeznamAgend.PosliZadost(_prihlasovaciToken, kodAgenda, kodCinnosti);

            string chyba = dejTextChybyStatusu(odpovedSeznamAgend.OdpovedInfo);
            if (!string.IsNullOrWhiteSpace(chyba))
            {
                throw new InvalidOperationException(chyba);
            }
            else if (odpovedSeznamAgend.RppOdpoved != null && odpovedSeznamAgend.RppOdpoved.RppVypisSeznamAgendDataResponse != null)
            {
                // Reached only when the reply has a data part. Otherwise the method returns
                // without writing.
                var dataConn = Syvafen.Core.Data.DataConnector.GetInstance(enUloziste.Default);

                // One transaction spans every agenda save and every synchronous reply processed in
                // the loop.
                dataConn.BeginTrans();
                try
                {

                    int cnt = 0;

                    foreach (var rppAgenda in odpovedSeznamAgend.RppOdpoved.RppVypisSeznamAgendDataResponse.Agenda)
                    {

                        cnt++;
                        // Progress message naming the agenda being saved.
                        string Napis = String.Format("Zpracování agendy {0}", rppAgenda.Kod);

                        raiseProgressEvent(cnt, odpovedSeznamAgend.RppOdpoved.RppVypisSeznamAgendDataResponse.Agenda.Count(), Napis);

                        Agenda agenda = new Agenda();

                        // Loaded by code, then the name and validity from RPP are written over it
                        // and it is saved.
                        agenda.NaplnPodleKodu(rppAgenda.Kod);
                        agenda.Nazev = rppAgenda.Nazev;
                        agenda.PlatnostOd = rppAgenda.DatumPlatnostiOd;
                        // No end date from RPP means the agenda is stored with PlatnostDo null.
                        if (rppAgenda.DatumPlatnostiDoSpecified)
                            agenda.PlatnostDo = rppAgenda.DatumPlatnostiDo;
                        else
                            agenda.PlatnostDo = null;
                        agenda.Ulozit();
                        

                            RppVypisAgenduResponseType odpoved;
                            ZpracovaniRppVypisAgendu zpracovaniRppAgenda = new ZpracovaniRppVypisAgendu(_prihlasovaciToken);


                            // Blocks until the detail reply for this agenda arrives. Each agenda
                            // is therefore fully processed before the next one is saved.
                            odpoved = zpracovaniRppAgenda.PosliZadostSync(kodAgenda, kodCinnosti, agenda.Kod, agenda.PlatnostOd.Value);

                            // The reply is processed right away, inside the open transaction.
                            ZpracovaniRppVypisAgendu.ZpracujOdpoved(_prihlasovaciToken, odpoved);


                        // Only the first occurrence of a code is recorded. A repeated code is
                        // still saved and requested again above.
                        if (!_seznamZpracovavanychAgend.ContainsKey(agenda.Kod))
                            _seznamZpracovavanychAgend.TryAdd(agenda.Kod, null);
                    }


                    int pocetAgend = _seznamZpracovavanychAgend.Count();
                    // Commits once every agenda in the list has been saved and processed.
                    dataConn.CommitTrans();
                }
                catch
                {
                    // Any failure in any agenda rolls back the whole run and is rethrown
                    // unchanged.
                    dataConn.RollbackTrans();
                    throw;
                }
            }
        }

        /// <summary>
        /// Událost při zpracování agendy
        /// </summary>
        /// <param name="response"></param>
        private void agendaBylaZpracovana(RppVypisAgenduResponseType response)
        {
            // Reply callback for the asynchronous call. The indexer adds the entry or overwrites
            // it. A non-null value is what the polling loop treats as "reply arrived, ready to
            // process". A null response reports a failed request.
            if (response == null)
            {
                // Volatile, so the polling loop sees the change after its next 50 ms sleep without
                // further locking.
                _chybaAsynchronniOdpovedi = true;
                return;
            }
            // The key is the agenda code carried in the reply. The entry then becomes non-null and
            // is picked up by the polling loop.
            _seznamZpracovavanychAgend[response.RppOdpoved.RppVypisAgenduDataResponse.Agenda.Kod] = response;
        }








        /// <summary>
        /// Metoda, která pro zadané OVM aktualizuje agendy a činnosti
        /// </summary>
        public void AktualizaceAgendACinnosti_2023(bool synchronni, string kodAgenda, string kodCinnosti, ref string duplicitniAgendy, ref string nezpracovaneAgendy)
        {
            _kodAgenda = kodAgenda;
            _kodCinnosti = kodCinnosti;
            // A fresh version 6 pending map per call, so stale entries from a previous run cannot
            // block this run's polling.
            _seznamZpracovavanychAgend2 = new ConcurrentDictionary<string, RppVypisAgendu6.RppVypisAgendu6ResponseType>();
            // Reset so that an earlier asynchronous failure does not abort this run on its first
            // poll.
            _chybaAsynchronniOdpovedi = false;


            raiseProgressEvent(0, 1, "Načítání seznamu agend z ISZR");

            // The agenda list comes from the same service as in the older variants. Only the
            // detail request uses version 6.
            RppVypisSeznamAgendResponseType odpovedSeznamAgend = ZpracovaniRppVypisSeznamAgend.PosliZadost(_prihlasovaciToken, kodAgenda, kodCinnosti);

            string chyba = dejTextChybyStatusu(odpovedSeznamAgend.OdpovedInfo);
            if (!string.IsNullOrWhiteSpace(chyba))
            {
                throw new InvalidOperationException(chyba);
            }
            else if (odpovedSeznamAgend.RppOdpoved != null && odpovedSeznamAgend.RppOdpoved.RppVypisSeznamAgendDataResponse != null)
            {
                var dataConn = Syvafen.Core.Data.DataConnector.GetInstance(enUloziste.Default);

                dataConn.BeginTrans();
                // Declared outside the try so the catch of the polling phase can report them.
                // After the first loop they hold the position and text of the last agenda that
                // loop reached.
                int iPoradi = 0;
                string Nazev = "";
                try
                {

                    int cnt = 0;

                    foreach (var rppAgenda in odpovedSeznamAgend.RppOdpoved.RppVypisSeznamAgendDataResponse.Agenda)
                    {

                        cnt++;
                        iPoradi = cnt;
                        string Napis = String.Format("Zpracování agendy {0}", rppAgenda.Kod);

                        raiseProgressEvent(cnt, odpovedSeznamAgend.RppOdpoved.RppVypisSeznamAgendDataResponse.Agenda.Count(), Napis);

                        Agenda agenda = new Agenda();

                        // A "code - name" text used for the test filter, for the duplicate list
                        // and for the error message.
                        Nazev = rppAgenda.Kod + " - " + rppAgenda.Nazev;


                        // Matching is case-insensitive through ToLower. For example "A1 -
                        // Testovací agenda" lowers to text containing "test", so that agenda is
                        // neither saved nor requested. Its text is appended to nezpracovaneAgendy
                        // followed by CRLF.
                        if (Nazev.ToLower().IndexOf("test") >= 0)
                        {
                            nezpracovaneAgendy += Nazev + "\r\n";
                        }
                        else
                        {
                            // Only agendas that pass the test filter reach this point. The record
                            // is loaded by code and then overwritten from RPP.
                            agenda.NaplnPodleKodu(rppAgenda.Kod);
                            agenda.Nazev = rppAgenda.Nazev;
                            agenda.PlatnostOd = rppAgenda.DatumPlatnostiOd;
                            if (rppAgenda.DatumPlatnostiDoSpecified)
                                agenda.PlatnostDo = rppAgenda.DatumPlatnostiDo;
                            else
                                agenda.PlatnostDo = null;
                            // Saved before the detail request so that processing the reply works
                            // on a stored agenda.
                            agenda.Ulozit();



                            // A version 6 processor is made for each agenda, whichever mode is
                            // used.
                            ZpracovaniRppVypisAgendu6 zpracovaniRppAgenda = new ZpracovaniRppVypisAgendu6(_prihlasovaciToken);

                            // In synchronous mode the reply is processed at once. The dictionary
                            // entry added below stays null and is never polled.
                            if (synchronni)
                            {
                                RppVypisAgendu6.RppVypisAgendu6ResponseType odpoved;
                                odpoved = zpracovaniRppAgenda.PosliZadostSync(kodAgenda, kodCinnosti, agenda.Kod, agenda.PlatnostOd.Value);

                                ZpracovaniRppVypisAgendu6.ZpracujOdpoved(_prihlasovaciToken, odpoved);
                            }
                            else
                            {
                                // The handler is attached before the request is sent, so an early
                                // reply reaches agenda2BylaZpracovana.
                                zpracovaniRppAgenda.Agenda6ZpracovanaEvent += agenda2BylaZpracovana;
                                zpracovaniRppAgenda.PosliZadost(kodAgenda, kodCinnosti, agenda.Kod, agenda.PlatnostOd.Value);

                            }

                            // A code seen a second time is not added again. Its "code - name" line
                            // goes to duplicitniAgendy. In asynchronous mode its request has
                            // already been sent once more.
                            if (!_seznamZpracovavanychAgend2.ContainsKey(agenda.Kod))
                                _seznamZpracovavanychAgend2.TryAdd(agenda.Kod, null);
                            else
                                duplicitniAgendy += Nazev + "\r\n";
                        }


                    }


                    // Synchronous mode commits here. In asynchronous mode the transaction stays
                    // open until the polling phase below finishes.
                    if (synchronni) dataConn.CommitTrans();
                }
                catch
                {
                    // Rolls back in either mode when saving or sending fails. In asynchronous mode
                    // the polling phase is never reached.
                    dataConn.RollbackTrans();
                    throw;
                }

                // Entered only for the asynchronous mode, with the transaction still open from the
                // first phase.
                if (!synchronni)
                {
                    try
                    {

                        // The number of distinct codes waiting, used as the progress total.
                        int pocetAgend = _seznamZpracovavanychAgend2.Count();
                        int zpracovanoAgend = 0;

                        // The loop exits when the dictionary is empty, or throws when a request
                        // has failed. Every agenda registered in the first phase must get a reply
                        // through agenda2BylaZpracovana before the transaction is committed.
                        do
                        {


                            // Shows how many version 6 replies are still outstanding before each
                            // wait.
                            raiseProgressEvent(zpracovanoAgend, pocetAgend, String.Format("...čekání na data z ISZR o agendách (zbývá {0} agend)...", _seznamZpracovavanychAgend2.Count()));


                            // Polls every 50 ms with no time limit. The loop ends only when all
                            // replies are in or when a failure is flagged.
                            Thread.Sleep(50);
                            if (_chybaAsynchronniOdpovedi)
                                throw new InvalidOperationException("Dotaz do ISZR na agendu se nezdařil, chyba je zapsána v provozním logu.");

                            // Count() is re-read each pass. After a removal, i-- makes the same
                            // index be read from a fresh snapshot.
                            for (int i = 0; i < _seznamZpracovavanychAgend2.Count(); i++)
                            {
                                KeyValuePair<string, RppVypisAgendu6.RppVypisAgendu6ResponseType> item = _seznamZpracovavanychAgend2.ToArray()[i];
                                if (item.Value != null)
                                {
                                    raiseProgressEvent(zpracovanoAgend, pocetAgend, String.Format("Zpracovávám agendu {0} (zbývá {1} agend)", item.Value.RppOdpoved.RppVypisAgendu6DataResponse.KodAgendy, _seznamZpracovavanychAgend2.Count()));

                                    // Processes the version 6 reply within the transaction opened
                                    // before the first loop.
                                    ZpracovaniRppVypisAgendu6.ZpracujOdpoved(_prihlasovaciToken, item.Value);

                                    RppVypisAgendu6ResponseType test = null;
                                    // Removal is what lowers the count that ends the do-while.
                                    _seznamZpracovavanychAgend2.TryRemove(item.Key, out test);
                                    zpracovanoAgend++;

                                    i--;
                                }
                            }


                        } while (_seznamZpracovavanychAgend2.Count() > 0);

                        // Commits only after every pending version 6 reply has been processed.
                        dataConn.CommitTrans();
                    }
                    catch
                    {
                        // This assignment replaces any earlier text in nezpracovaneAgendy,
                        // including the test-filter list, with a single line naming the last
                        // agenda of the first loop and its position.
                        nezpracovaneAgendy = "Chyba u agendy (pořadí): " + Nazev + " (" + iPoradi.ToString() + ")\r\n";
                        dataConn.RollbackTrans();
                        throw;
                    }
                }
            }
        }

        /// <summary>
        /// Událost při zpracování agendy2
        /// </summary>
        /// <param name="response"></param>
        private void agenda2BylaZpracovana(RppVypisAgendu6ResponseType response)
        {
            // Same role as agendaBylaZpracovana for the version 6 replies. The entry is keyed by
            // KodAgendy, so it must match the Kod used when the entry was added, or the polling
            // loop would keep waiting for the null entry. A null response reports a failed request.
            if (response == null)
            {
                _chybaAsynchronniOdpovedi = true;
                return;
            }
            // A non-null value marks the code as ready for the polling loop in
            // AktualizaceAgendACinnosti_2023.
            _seznamZpracovavanychAgend2[response.RppOdpoved.RppVypisAgendu6DataResponse.KodAgendy] = response;
        }




        /// <summary>
        /// Pro danou agendu a činnost aktualizuje oprávnění
        /// </summary>
        /// <param name="kodAgenda"></param>
        /// <param name="kodCinnosti"></param>
        public void AktualizaceOpravneni(string kodAgenda, string kodCinnosti)
        {
            // Reports 0 of 1 while the synchronous competence list request runs.
            raiseProgressEvent(0, 1, "Získávání dat z ISZR");

            // Synchronous request for the OVM competence list, with the caller's agenda and
            // activity codes.
            RppVypisSeznamPusobnostiOvmResponseType odpovedPusobnosti = ZpracovaniRppVypisSeznamPusobnostiOvm.PosliZadost(_prihlasovaciToken, kodAgenda, kodCinnosti);

            // Any detail in the status aborts the method before any permission changes.
            string chyba = dejTextChybyStatusu(odpovedPusobnosti.OdpovedInfo);
            if (!string.IsNullOrWhiteSpace(chyba))
            {
                throw new InvalidOperationException(chyba);
            }
            else if (odpovedPusobnosti.RppOdpoved != null && odpovedPusobnosti.RppOdpoved.RppVypisSeznamPusobnostiOvmDataResponse != null)
            {
                // This method opens no transaction of its own. The cast of Item to the extended
                // competence type just below throws InvalidCastException if the reply carries
                // another item type.
                try
                {
                    //zkusíme projít všechny agendy
                    RppVypisSeznamPusobnostiOvmDataResponseTypeSeznamPusobnostiOvmRozsireny dataResponse = (RppVypisSeznamPusobnostiOvmDataResponseTypeSeznamPusobnostiOvmRozsireny)odpovedPusobnosti.RppOdpoved.RppVypisSeznamPusobnostiOvmDataResponse.Item;

                    int cnt = 0;

                    // Iterates local agendas, not RPP agendas. An agenda that RPP lists but the
                    // local store lacks is ignored.
                    List<Agenda> agendy = Agenda.DejSeznamAgend();

                    foreach (Agenda agenda in agendy)
                    {
                        cnt++;
                        string Napis = String.Format("Zpracování agendy {0}", agenda.Kod);

                        raiseProgressEvent(cnt, agendy.Count, Napis);

                        // Stays null when the competence list has no entry for this agenda code.
                        // Only the first match is used.
                        RppVypisSeznamPusobnostiOvmDataResponseTypeSeznamPusobnostiOvmRozsirenyPusobnostOvm rppPusobnostOvmAgendy = null;
                        //hledáme odpovídající agendu v odpovědi RPP
                        foreach (RppVypisSeznamPusobnostiOvmDataResponseTypeSeznamPusobnostiOvmRozsirenyPusobnostOvm pusobnostOvmAgendy in dataResponse.PusobnostOvm)
                        {
                            if (pusobnostOvmAgendy.Agenda.Kod == agenda.Kod)
                            {
                                rppPusobnostOvmAgendy = pusobnostOvmAgendy;
                                break;
                            }
                        }

                        // a nyní zpracujeme oprávnění správně
                        List<Aplikace> aplikace = _ais.GetAllApplications();
                        // The applications are fetched again for each agenda. Every application of
                        // the AIS holds its own permission for each agenda, so each one is handled
                        // separately.
                        foreach (Aplikace app in aplikace)
                        {
                            string NapisAplikace = Napis + " - aplikace " + app.KodAplikace;
                            raiseProgressEvent(cnt, agendy.Count, NapisAplikace);

                            Syvafen.IDM.Business.Opravneni opravneni = new Syvafen.IDM.Business.Opravneni();
                            // Loads any existing permission for this application and agenda code,
                            // so that Existuje can tell whether one is already stored.
                            opravneni.Naplnit(app.IdAplikace, agenda.Kod); // musíme ho vždycky naplnit  (kvůli agendové roli, která je závislá na existenci oprávnění)

                            // odpověď AISu rpp vypisOpravneni neobsahuje oprávnění
                            if (rppPusobnostOvmAgendy == null)
                            {
                                //znamená to, že OVM nemá oprávnění a pokud existuje, smažeme jej
                                if (opravneni.Existuje())
                                    opravneni.Smazat();

                                // Set to null because nothing more is done for this application
                                // when RPP has no competence for the agenda. The block below
                                // checks the same condition.
                                opravneni = null;
                            }
                            else if (!opravneni.Existuje())
                            {
                                //pokud je v ISZR oprávnění, zakládáme chybějící oprávnění
                                opravneni = new Syvafen.IDM.Business.Opravneni();
                                // A missing permission is built from the application, the OVM of
                                // the static AIS and the local agenda id, with empty reason texts.
                                opravneni.IdAplikace = app.IdAplikace;
                                opravneni.IdOVM = _ais.IdOvm;
                                opravneni.IdAgenda = agenda.IdAgenda;
                                opravneni.DuvodOd = String.Empty;
                                opravneni.DuvodDo = String.Empty;
                            }

                            if (rppPusobnostOvmAgendy != null)
                            {
                                // The validity comes from the agenda dates in the competence list
                                // and is written to both new and existing permissions.
                                opravneni.PlatnostOd = rppPusobnostOvmAgendy.Agenda.DatumPlatnostiOd;
                                if (rppPusobnostOvmAgendy.Agenda.DatumPlatnostiDoSpecified)
                                {
                                    opravneni.PlatnostDo = rppPusobnostOvmAgendy.Agenda.DatumPlatnostiDo;
                                }
                                else
                                {
                                    // With no end date from RPP the permission gets
                                    // Defaults.DefaultDatetime rather than null, unlike agendas,
                                    // which store null.
                                    opravneni.PlatnostDo = Defaults.DefaultDatetime;
                                }

                                // Saved before roles are read or created, because new roles take
                                // opravneni.IdOpravneni.
                                opravneni.Ulozit();

                                // Roles already bound to this permission. Matched roles are
                                // removed from this list, and whatever is left after all
                                // activities is deleted.
                                List<AgendovaRole> zakonneAgendoveRole = opravneni.DejPrivazaneAgendoveRole();

                                foreach (RppVypisSeznamPusobnostiOvmDataResponseTypeSeznamPusobnostiOvmRozsirenyPusobnostOvmCinnostAgendyPusobnostiOvm rppCinnost in rppPusobnostOvmAgendy.SeznamCinnostiAgendy)
                                {
                                    string NapisCinnost = NapisAplikace + " - činnost " + rppCinnost.Kod;
                                    raiseProgressEvent(cnt, agendy.Count, NapisCinnost);

                                    // Each RPP activity is checked against each of the five
                                    // registers. Example: for activity C1, an existing (C1, ROB)
                                    // role is reused, and roles for the other four registers are
                                    // created if the agenda has C1 locally.
                                    foreach (enRegistr registr in _seznamRegistru)
                                    {
                                        AgendovaRole aktualniAgendovaRole = null;

                                        // Takes the first role with the same activity code and
                                        // register. Removing it means each stored role is matched
                                        // at most once, and the break leaves the foreach before
                                        // the changed list can be enumerated again.
                                        foreach (AgendovaRole agRole in zakonneAgendoveRole)
                                        {
                                            if (rppCinnost.Kod == agRole.KodCinnosti && agRole.Registr == registr)
                                            {
                                                aktualniAgendovaRole = agRole;
                                                zakonneAgendoveRole.Remove(aktualniAgendovaRole);
                                                break;
                                            }
                                        }

                                        if (aktualniAgendovaRole == null)
                                        {
                                            // A new role is created only when the local agenda
                                            // knows the activity code. An activity missing locally
                                            // gets no role.
                                            Cinnost cinnost = agenda.DejCinnost(rppCinnost.Kod);
                                            if (cinnost.Existuje())
                                            {
                                                aktualniAgendovaRole = new AgendovaRole();
                                                aktualniAgendovaRole.IdOpravneni = opravneni.IdOpravneni;
                                                aktualniAgendovaRole.Registr = registr;
                                                aktualniAgendovaRole.IdCinnost = cinnost.IdCinnost;
                                            }
                                        }

                                        if (aktualniAgendovaRole != null)
                                        {
                                            // ROB and ROS roles get the fixed masks below in both
                                            // the read and the write field, and the other
                                            // registers get 0. Matched existing roles are
                                            // overwritten with these values too.
                                            switch (registr)
                                            {
                                                case enRegistr.ROB:
                                                    aktualniAgendovaRole.VycetAtributu_R = 4467;
                                                    aktualniAgendovaRole.VycetAtributu_W = 4467;
                                                    break;
                                                case enRegistr.ROS:
                                                    aktualniAgendovaRole.VycetAtributu_R = 1191;
                                                    aktualniAgendovaRole.VycetAtributu_W = 1191;
                                                    break;
                                                default:
                                                    aktualniAgendovaRole.VycetAtributu_R = 0;
                                                    aktualniAgendovaRole.VycetAtributu_W = 0;
                                                    break;
                                            }
                                            // Saves the new or updated role.
                                            aktualniAgendovaRole.Ulozit();
                                        }

                                    }

                                }

                                //a nakonec zbylé smažeme, protože v odpovědi není pro tuto činnost a registr
                                foreach (AgendovaRole agRole in zakonneAgendoveRole)
                                {
                                    // Deletes roles that matched no activity and register pair in
                                    // the competence list.
                                    agRole.Smazat();
                                }
                            }
                        }
                    }

                }
                catch
                {
                    // The catch only rethrows, so changes saved before a failure stay in place.
                    throw;
                }
            }
        }




        /// <summary>
        /// Pro danou agendu a činnost aktualizuje oprávnění
        /// </summary>
        /// <param name="kodAgenda"></param>
        /// <param name="kodCinnosti"></param>
        public void AktualizaceOpravneni_2023(string kodAgenda, string kodCinnosti)
        {
            raiseProgressEvent(0, 1, "Získávání dat z ISZR");

            // Version 3 competence request. Its reply groups each agenda's competences into
            // periods, each with its own activities.
            RppVypisSeznamPusobnostiOvm3ResponseType odpovedPusobnosti = ZpracovaniRppVypisSeznamPusobnostiOvm3.PosliZadost(_prihlasovaciToken, kodAgenda, kodCinnosti);

            // Any status detail aborts before any change is made.
            string chyba = dejTextChybyStatusu(odpovedPusobnosti.OdpovedInfo);
            if (!string.IsNullOrWhiteSpace(chyba))
            {
                throw new InvalidOperationException(chyba);
            }
            else if (odpovedPusobnosti.RppOdpoved != null && odpovedPusobnosti.RppOdpoved.RppVypisSeznamPusobnostiOvm3DataResponse != null)
            {
                try
                {
                    //zkusíme projít všechny agendy
                    RppVypisSeznamPusobnostiOvm3DataResponseType dataResponse = odpovedPusobnosti.RppOdpoved.RppVypisSeznamPusobnostiOvm3DataResponse;

                    // Counts local agendas for progress.
                    int cnt = 0;

                    // Walks the local agendas. RPP entries for agendas not stored locally are
                    // ignored.
                    List<Agenda> agendy = Agenda.DejSeznamAgend();

                    foreach (Agenda agenda in agendy)
                    {
                        cnt++;
                        string Napis = String.Format("Zpracování agendy {0}", agenda.Kod);

                        raiseProgressEvent(cnt, agendy.Count, Napis);

                        // Matched below by the Agenda code string. It stays null when the OVM has
                        // no competence in this agenda.
                        RppVypisSeznamPusobnostiOvm3.PusobnostVAgendeType rppPusobnostOvmAgendy = null;

                        //hledáme odpovídající agendu v odpovědi RPP
                        foreach (PusobnostVAgendeType pusobnostOvmAgendy in dataResponse.SeznamPusobnostiVAgende)
                        {
                            if (pusobnostOvmAgendy.Agenda == agenda.Kod)
                            {
                                rppPusobnostOvmAgendy = pusobnostOvmAgendy;
                                break;
                            }
                        }

                        // a nyní zpracujeme oprávnění správně
                        List<Aplikace> aplikace = _ais.GetAllApplications();
                        // Every application of the static AIS gets its own permission per agenda.
                        foreach (Aplikace app in aplikace)
                        {
                            string NapisAplikace = Napis + " - aplikace " + app.KodAplikace;
                            raiseProgressEvent(cnt, agendy.Count, NapisAplikace);

                            Syvafen.IDM.Business.Opravneni opravneni = new Syvafen.IDM.Business.Opravneni();
                            // The permission must be loaded for every application so that Existuje
                            // reflects the stored state before deletion or creation.
                            opravneni.Naplnit(app.IdAplikace, agenda.Kod); // musíme ho vždycky naplnit  (kvůli agendové roli, která je závislá na existenci oprávnění)

                            // odpověď AISu rpp vypisOpravneni neobsahuje oprávnění
                            if (rppPusobnostOvmAgendy == null)
                            {
                                //znamená to, že OVM nemá oprávnění a pokud existuje, smažeme jej
                                if (opravneni.Existuje())
                                    opravneni.Smazat();

                                // Set to null because no further work is done for this
                                // application. The following block checks the same condition.
                                opravneni = null;
                            }
                            else if (!opravneni.Existuje())
                            {
                                //pokud je v ISZR oprávnění, zakládáme chybějící oprávnění
                                opravneni = new Syvafen.IDM.Business.Opravneni();
                                // A new permission is built from the application, the OVM id of
                                // the static AIS and the local agenda id.
                                opravneni.IdAplikace = app.IdAplikace;
                                opravneni.IdOVM = _ais.IdOvm;
                                opravneni.IdAgenda = agenda.IdAgenda;
                                opravneni.DuvodOd = String.Empty;
                                opravneni.DuvodDo = String.Empty;
                            }

                            if (rppPusobnostOvmAgendy != null)
                            {
                                // Collects activity codes across all periods. It is used after the
                                // loop to decide which roles stay.
                                List<string> kodyCinnosti = new List<string>();
                                // Each period overwrites the validity and saves again, so the
                                // stored dates are those of the last period. Example: with two
                                // periods the permission is saved twice and ends with the second
                                // period's dates.
                                foreach (PusobnostOvm3RType rppPusobnostOvm in rppPusobnostOvmAgendy.SeznamPusobnostiOvm3R)
                                {
                                    opravneni.PlatnostOd = rppPusobnostOvm.PlatnostOd;
                                    if (rppPusobnostOvm.PlatnostDoSpecified)
                                    {
                                        opravneni.PlatnostDo = rppPusobnostOvm.PlatnostDo;
                                    }
                                    else
                                    {
                                        // An open-ended period stores Defaults.DefaultDatetime as
                                        // the end date.
                                        opravneni.PlatnostDo = Defaults.DefaultDatetime;
                                    }

                                    // Saved before any role is created, since new roles take
                                    // IdOpravneni.
                                    opravneni.Ulozit();

                                    // The roles are read again for each period. Roles left
                                    // unmatched by every period are deleted after the last period.
                                    List<AgendovaRole> zakonneAgendoveRole = opravneni.DejPrivazaneAgendoveRole();

                                    foreach (PusobnostOvmCinnost3Type rppCinnost in rppPusobnostOvm.SeznamPusobnostiOvmCinnost3)
                                    {
                                        string NapisCinnost = NapisAplikace + " - činnost " + rppCinnost.KodCinnosti;
                                        // Added before the role work. Repeats across periods are
                                        // collapsed later with Distinct.
                                        kodyCinnosti.Add(rppCinnost.KodCinnosti);
                                        raiseProgressEvent(cnt, agendy.Count, NapisCinnost);

                                        // Each activity is checked against each of the five
                                        // registers.
                                        foreach (enRegistr registr in _seznamRegistru)
                                        {
                                            AgendovaRole aktualniAgendovaRole = null;

                                            foreach (AgendovaRole agRole in zakonneAgendoveRole)
                                            {
                                                // In this variant the activity code comes from
                                                // KodCinnosti. The matching rule is the same as in
                                                // AktualizaceOpravneni.
                                                if (rppCinnost.KodCinnosti == agRole.KodCinnosti && agRole.Registr == registr)
                                                {
                                                    aktualniAgendovaRole = agRole;
                                                    zakonneAgendoveRole.Remove(aktualniAgendovaRole);
                                                    break;
                                                }
                                            }

                                            if (aktualniAgendovaRole == null)
                                            {
                                                // A new role is created only if the local agenda has
                                                // this activity code.
                                                Cinnost cinnost = agenda.DejCinnost(rppCinnost.KodCinnosti);
                                                if (cinnost.Existuje())
                                                {
                                                    aktualniAgendovaRole = new AgendovaRole();
                                                    aktualniAgendovaRole.IdOpravneni = opravneni.IdOpravneni;
                                                    aktualniAgendovaRole.Registr = registr;
                                                    aktualniAgendovaRole.IdCinnost = cinnost.IdCinnost;
                                                }
                                            }

                                            if (aktualniAgendovaRole != null)
                                            {
                                                // The same fixed read and write masks as in
                                                // AktualizaceOpravneni: set for ROB and ROS, 0 for
                                                // the other registers.
                                                switch (registr)
                                                {
                                                    case enRegistr.ROB:
                                                        aktualniAgendovaRole.VycetAtributu_R = 4467;
                                                        aktualniAgendovaRole.VycetAtributu_W = 4467;
                                                        break;
                                                    case enRegistr.ROS:
                                                        aktualniAgendovaRole.VycetAtributu_R = 1191;
                                                        aktualniAgendovaRole.VycetAtributu_W = 1191;
                                                        break;
                                                    default:
                                                        aktualniAgendovaRole.VycetAtributu_R = 0;
                                                        aktualniAgendovaRole.VycetAtributu_W = 0;
                                                        break;
                                                }
                                                // Saves the new or updated role.
                                                aktualniAgendovaRole.Ulozit();
                                            }

                                        }

                                    }

                                }

                                //a nakonec zbylé smažeme, protože v odpovědi není pro tuto činnost a registr
                                List<AgendovaRole> zbyleAgendoveRole = opravneni.DejPrivazaneAgendoveRole();
                                // The roles are read again after the saves above, so newly created
                                // ones are included. One role is kept for each distinct code and
                                // register pair, and the rest are deleted. Example: codes C1, C1,
                                // C2 and roles (C1,ROB), (C1,ROS), (C3,ROB) leave (C3,ROB) to be
                                // deleted. A second role with the same pair is deleted as well.
                                foreach (string kodRppCinnosti in kodyCinnosti.Distinct())
                                {
                                    foreach (enRegistr registrRole in _seznamRegistru)
                                    {
                                        AgendovaRole pouzitaRole = zbyleAgendoveRole.FirstOrDefault(x => x.KodCinnosti == kodRppCinnosti && x.Registr == registrRole);
                                        if (pouzitaRole != null)
                                            zbyleAgendoveRole.Remove(pouzitaRole);
                                    }
                                }
                                foreach (AgendovaRole agRole in zbyleAgendoveRole)
                                {
                                    // Deletes the roles that no period's activities kept.
                                    agRole.Smazat();
                                }
                            }
                        }
                    }

                }
                catch
                {
                    // Only rethrows. Work saved earlier in this call is not undone.
                    throw;
                }
            }
        }


        /// <summary>
        /// Převede kód položky RPP na oprávnění k údaji ROB
        /// </summary>
        /// <returns>Oprávnění ROB nebo null, pokud kód není známý</returns>
        private enOpravneniROB? PrevedKodRppNaOpravneniROB(string kodRpp)
        {
            // Maps the third part of a register 101 RPP code, the strings "1" to "19", to a single
            // ROB flag. For example "5" gives DatumNarozeni. Any other string returns null, and
            // the caller then adds no flag.
            enOpravneniROB? retVal = null;
            switch (kodRpp)
            {
                case "1":
                    retVal = enOpravneniROB.Prijmeni;
                    break;
                case "2":
                    retVal = enOpravneniROB.Jmeno;
                    break;
                case "3":
                    retVal = enOpravneniROB.AdresaPobytu;
                    break;
                case "4":
                    retVal = enOpravneniROB.DorucovaciAdresa;
                    break;
                case "5":
                    retVal = enOpravneniROB.DatumNarozeni;
                    break;
                case "6":
                    retVal = enOpravneniROB.MistoNarozeni;
                    break;
                case "7":
                    retVal = enOpravneniROB.DatumUmrti;
                    break;
                case "8":
                    retVal = enOpravneniROB.DatumPravniMociUmrti;
                    break;
                case "9":
                    retVal = enOpravneniROB.MistoUmrti;
                    break;
                case "10":
                    retVal = enOpravneniROB.Obcanstvi;
                    break;
                case "11":
                    retVal = enOpravneniROB.Doklad;
                    break;
                case "12":
                    retVal = enOpravneniROB.DatovaSchrankaROB;
                    break;
                case "13":
                    retVal = enOpravneniROB.RodnePrijmeni;
                    break;
                case "14":
                    retVal = enOpravneniROB.Pohlavi;
                    break;
                case "15":
                    retVal = enOpravneniROB.RodinnyStavPartnerstvi;
                    break;
                case "16":
                    retVal = enOpravneniROB.OmezeniSvepravnosti;
                    break;
                case "17":
                    retVal = enOpravneniROB.Telefon;
                    break;
                case "18":
                    retVal = enOpravneniROB.Email;
                    break;
                case "19":
                    retVal = enOpravneniROB.Certifikat;
                    break;
                default:
                    // Unknown codes leave retVal null.
                    break;
            }
            return retVal;
        }

        /// <summary>
        /// Maps the third part of a register 102 RPP code to a single ROS flag. Only "1" to "9",
        /// "14" and "17" are known, and anything else, such as "10", returns null.
        /// </summary>
        private enOpravneniROS? PrevedKodRppNaOpravneniROS(string kodRpp)
        {
            enOpravneniROS? retVal = null;
            switch (kodRpp)
            {
                case "1":
                    retVal = enOpravneniROS.Ico;
                    break;
                case "14":
                    retVal = enOpravneniROS.AdresaSidla;
                    break;
                case "17":
                    retVal = enOpravneniROS.Provozovny;
                    break;
                case "2":
                    retVal = enOpravneniROS.FyzickaOsoba;
                    break;
                case "3":
                    retVal = enOpravneniROS.ObchodniNazev;
                    break;
                case "4":
                    retVal = enOpravneniROS.DatumVznikuOpravneni;
                    break;
                case "5":
                    retVal = enOpravneniROS.DatumZanikuOpravneni;
                    break;
                case "6":
                    retVal = enOpravneniROS.PravniForma;
                    break;
                case "7":
                    retVal = enOpravneniROS.PravniStav;
                    break;
                case "8":
                    retVal = enOpravneniROS.DatovaSchrankaROS;
                    break;
                case "9":
                    retVal = enOpravneniROS.StatutarniOrgany;
                    break;
            }
            return retVal;
        }


        /// <summary>
        /// Metoda, která zkonroluje agendy zaregistrované v OVM pomocí služby v ISZR
        /// </summary>
        /// <returns>Vrací seznam agend</returns>
        public List<Agenda> KontrolaRegistrovanychAgend(List<Agenda> agendy, string kodAgenda, string kodCinnosti, string kodOvm)
        {
            List<Agenda> vysledek = new List<Agenda>();
            RppVypisOpravneniResponseType response = ZpracovaniRppVypisOpravneni.PosliZadost(_prihlasovaciToken, kodAgenda, kodCinnosti, kodOvm);

            return vysledek;
        }


        public List<Agenda> KontrolaRegistrovanychAgend2(List<Agenda> agendy, string kodAgenda, string kodCinnosti, string kodOvm)
        {
            List<Agenda> vysledek = new List<Agenda>();
            RppVypisOpravneni2ResponseType response = ZpracovaniRppVypisOpravneni2.PosliZadost(_prihlasovaciToken, kodAgenda, kodCinnosti, kodOvm);

            return vysledek;
        }

        /// <summary>
        /// Returns true when at least one agenda role row links this permission and activity. Any
        /// failure, including a connection error, is rethrown wrapped in a DataException.
        /// </summary>
        public bool ExistujeAgendovaRole(int idCinnost, int idOpravneni)
        {
            try
            {
                DataConnector conn = DataConnector.GetInstance(enUloziste.Default);
                OleDbCommand cmd = conn.GetNewCommand();
                cmd.CommandType = CommandType.Text;

                // OleDb fills ? placeholders by position, not by name, so the parameters must be
                // added in the same order as the ? marks: permission first, then activity.
                cmd.Parameters.Add("@idOpravneni", OleDbType.Integer).Value = idOpravneni;
                cmd.Parameters.Add("@idCinnost", OleDbType.Integer).Value = idCinnost;
                cmd.CommandText = "SELECT id_agendova_role FROM idm_agendova_role WHERE id_opravneni=? AND id_cinnost=?";

                DataTable tmp = conn.GetData(cmd);
                // Existence only. The number of matching rows does not matter.
                if (tmp.Rows.Count > 0)
                    return true;
            }
            catch (Exception ex)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při testu existence agendové role pro oprávnění a činnostní roli ", ex);
            }
            return false;
        }



        /// <summary>
        /// Metoda, která aktualizuje matyici oprávnění
        /// </summary>
        /// <returns>Vrací text informace vzniklé při odesílání do ISZR nebo null</returns>
        public string OpravitMaticiOpravneni(string kodAgenda, string kodCinnosti)
        {
            // Collects one line for each permission whose access was disabled. It is returned, and
            // stays empty when nothing was disabled.
            string Chyby = "";

            //test existence agendové role pro oprávnění a činnostní roli  => agendova_role, opravneni, cinnosti

                Ais ais = new Ais();
                // The AIS is loaded again by the token's code and must exist and be currently
                // valid. Its OVM must be too, or a DataException stops the method before any
                // request.
                ais.FillObjectByAisCode(_prihlasovaciToken.KodAis);
                if ((!ais.Exists()) || (!ais.JeAktualnePlatny))
                    throw new Syvafen.Core.Exceptions.DataException(String.Format("Aktuálně platný Ais s kódem {0} nebyl nalezen.", _prihlasovaciToken.KodAis));

                if ((!ais.Ovm.Exists()) || (!ais.Ovm.JeAktualnePlatny))
                    throw new Syvafen.Core.Exceptions.DataException(String.Format("Aktuálně platný OVM pro AIS s kódem {0} nebyl nalezen.", _prihlasovaciToken.KodAis));

                // Allowed agendas of the static AIS. AgendaEx rows carry IdOpravneni, so the same
                // agenda code can appear in several rows.
                List<AgendaEx> agendy = AgendaEx.DejSeznamPovolenychAgendProAisEx(_ais.IdAis);
                List<Aplikace> aplikaces = _ais.GetAllApplications();

                DataConnector conn = DataConnector.GetInstance(enUloziste.Default);

                try
                {


                    Dictionary<string, Agenda> unikatniAgendy = new Dictionary<string, Agenda>();

                    // Keeps agendas with no end date or an end date not before now, and only the
                    // first row for each code. Example: two valid rows for code A1 with different
                    // IdOpravneni mean only the first row's permission is checked.
                    foreach (AgendaEx agendaEx in agendy.Where(x => x.PlatnostDo == null || x.PlatnostDo.Value.CompareTo(DateTime.Now) >= 0))
                    {
                        if (!unikatniAgendy.ContainsKey(agendaEx.Kod))
                            unikatniAgendy.Add(agendaEx.Kod, agendaEx);
                    }

                    foreach (AgendaEx agenda in unikatniAgendy.Values)
                    {

                        // Only activities that are still valid, judged the same way as the
                        // agendas.
                        foreach (Cinnost cinnost in agenda.DejCinnosti().Where(x => x.PlatnostDo == null || x.PlatnostDo.Value.CompareTo(DateTime.Now) >= 0))
                        {
                            // Only activities that already have an agenda role under this
                            // permission are sent to ISZR.
                            bool existujeAgendovaRole = ExistujeAgendovaRole(cinnost.IdCinnost, agenda.IdOpravneni);

                            if (existujeAgendovaRole)
                            {
                                // The item permissions request for one agenda, activity and OVM
                                // code, using the OVM of the freshly loaded AIS.
                                IszrVypisOpravneniPolozkyResponseType response = ZpracovaniIszrVypisOpravneniPolozky.PosliZadost(_prihlasovaciToken, agenda.Kod, cinnost.Kod, ais.Ovm.KodOVM);
                                string chyba = dejTextChybyStatusu(response.OdpovedInfo);

                                // Non-empty text means at least one status detail exists, so
                                // reading VysledekDetail[0] below is safe.
                                if (!string.IsNullOrWhiteSpace(chyba))
                                {

                                    //nevyhovuje, ale nikdy nebylo v Registru. Jen se zakáže přístup  

                                    try
                                    {
                                        // Subcode NENIOPRAVNENIEGON with more than one detail
                                        // disables access on the permission and records a line.
                                        // With a single detail nothing changes and the loop
                                        // continues. Any other subcode throws with the status text
                                        // and ends the whole run.
                                        if (response.OdpovedInfo.Status.VysledekDetail[0].VysledekSubKod.ToString() == "NENIOPRAVNENIEGON")
                                        {
                                            if (response.OdpovedInfo.Status.VysledekDetail.Count() > 1)
                                            {
                                                chyba = "m. AktualizacematiceOpravneni: " + response.OdpovedInfo.Status.VysledekDetail[1].VysledekPopis; ;
                                                // The permission is loaded by id, and its
                                                // JePovolenPristup flag is set to false and saved at
                                                // once.
                                                Syvafen.IDM.Business.Opravneni opr = new Syvafen.IDM.Business.Opravneni(agenda.IdOpravneni);
                                                opr.JePovolenPristup = false;
                                                opr.Ulozit();
                                                // The line lists the permission id and its
                                                // application and agenda.
                                                Chyby += Environment.NewLine + $" u Oprávnění s id {agenda.IdOpravneni} (Aplikace: {opr.Aplikace}, Agenda: {opr.Agenda}) byl zakázán přístup (JePovolenPristup = false)";

                                            }
                                        }
                                        else throw new InvalidOperationException(chyba);


                                    }
                                    catch (Exception ex)
                                    {
                                        // Rethrows to the outer catch, which rethrows again.
                                        throw ex;
                                    }
                                }
                            }

                        }

                    }

                }
                catch (Exception ex)
                {
                    throw ex;
                }

            // An empty string means no permission was disabled.
            return Chyby;
        }

        /// <summary>
        /// Rebuilds the ROB and ROS read and write attribute masks of the agenda roles from the
        /// ISZR item permissions of each valid activity. Like OpravitMaticiOpravneni, it checks the
        /// AIS and OVM first and walks the same filtered unique agendas. A NENIOPRAVNENIEGON reply
        /// disables access and, when more than one detail is present, stops the run.
        /// </summary>
        public void AktualizaceMaticeOpravneni(string kodAgenda, string kodCinnosti)
        {

            // Reset to true for every activity. It becomes false when the reply says
            // NENIOPRAVNENIEGON, and the mask rebuild is then skipped for that activity.
            bool bNastaveno = true;

            //test existence agendové role pro oprávnění a činnostní roli  => agendova_role, opravneni, cinnosti

                Ais ais = new Ais();
                ais.FillObjectByAisCode(_prihlasovaciToken.KodAis);
                // The AIS and its OVM must exist and be currently valid, otherwise a DataException
                // is thrown before any request.
                if ((!ais.Exists()) || (!ais.JeAktualnePlatny))
                    throw new Syvafen.Core.Exceptions.DataException(String.Format("Aktuálně platný Ais s kódem {0} nebyl nalezen.", _prihlasovaciToken.KodAis));

                if ((!ais.Ovm.Exists()) || (!ais.Ovm.JeAktualnePlatny))
                    throw new Syvafen.Core.Exceptions.DataException(String.Format("Aktuálně platný OVM pro AIS s kódem {0} nebyl nalezen.", _prihlasovaciToken.KodAis));

                List<AgendaEx> agendy = AgendaEx.DejSeznamPovolenychAgendProAisEx(_ais.IdAis);
                List<Aplikace> aplikaces = _ais.GetAllApplications();

                DataConnector conn = DataConnector.GetInstance(enUloziste.Default);

                try
                {

                    Dictionary<string, Agenda> unikatniAgendy = new Dictionary<string, Agenda>();

                    // Keeps valid agendas and only the first row for each code, so each code is
                    // processed once with that row's permission id.
                    foreach (AgendaEx agendaEx in agendy.Where(x => x.PlatnostDo == null || x.PlatnostDo.Value.CompareTo(DateTime.Now) >= 0))
                    {
                        if (!unikatniAgendy.ContainsKey(agendaEx.Kod))
                            unikatniAgendy.Add(agendaEx.Kod, agendaEx);
                    }


                    int cnt = 0;




                    foreach (AgendaEx agenda in unikatniAgendy.Values)
                    {
                        cnt++;
                        string Napis = String.Format("Zpracování agendy {0}", agenda.Kod);
                        // The progress total is the number of unique agendas.
                        raiseProgressEvent(cnt, unikatniAgendy.Count(), Napis);


                        // Only activities with no end date or an end date not before now.
                        foreach (Cinnost cinnost in agenda.DejCinnosti().Where(x => x.PlatnostDo == null || x.PlatnostDo.Value.CompareTo(DateTime.Now) >= 0))
                        {
                            string NapisCinnost = Napis + " - cinnost " + cinnost.Kod;
                            raiseProgressEvent(cnt, unikatniAgendy.Count(), NapisCinnost);

                            enRegistr? nProverenyRegistr = null;
                            bNastaveno = true;

                            // Activities without an agenda role under this permission are skipped,
                            // with no request sent.
                            bool existujeAgendovaRole = ExistujeAgendovaRole(cinnost.IdCinnost, agenda.IdOpravneni);
                            if (existujeAgendovaRole)
                            {
                                // Item permissions for this agenda and activity under the OVM of
                                // the freshly loaded AIS.
                                IszrVypisOpravneniPolozkyResponseType response = ZpracovaniIszrVypisOpravneniPolozky.PosliZadost(_prihlasovaciToken, agenda.Kod, cinnost.Kod, ais.Ovm.KodOVM);
                                string chyba = dejTextChybyStatusu(response.OdpovedInfo);

                                if (!string.IsNullOrWhiteSpace(chyba))
                                {
                                    try
                                    {
                                        // With NENIOPRAVNENIEGON and more than one detail, access
                                        // is disabled and saved, then an exception ends the whole
                                        // run. With a single detail only bNastaveno is cleared and
                                        // the next activity follows. Other subcodes throw.
                                        if (response.OdpovedInfo.Status.VysledekDetail[0].VysledekSubKod.ToString() == "NENIOPRAVNENIEGON")
                                        {
                                            bNastaveno = false;

                                            if (response.OdpovedInfo.Status.VysledekDetail.Count() > 1)
                                            {
                                                chyba = "m. AktualizacematiceOpravneni: " + response.OdpovedInfo.Status.VysledekDetail[1].VysledekPopis; ;
                                                Syvafen.IDM.Business.Opravneni opr = new Syvafen.IDM.Business.Opravneni(agenda.IdOpravneni);
                                                opr.JePovolenPristup = false;
                                                opr.Ulozit();
                                                chyba += $" u Oprávnění s id {agenda.IdOpravneni} (Aplikace: {opr.Aplikace}, Agenda: {opr.Agenda}) byl zakázán přístup (JePovolenPristup = false)";
                                                throw new InvalidOperationException(chyba);

                                            }
                                        }
                                        else throw new InvalidOperationException(chyba);
                                    }
                                    catch (Exception ex)
                                    {
                                        throw ex;
                                    }
                                }

                                if (bNastaveno)
                                {
                                    // All four masks start at 0 for every activity, so a mask is
                                    // rebuilt from scratch and not merged with the stored value.
                                    int HodnotaOpravneniVycitaniROB = 0;
                                    int HodnotaOpravneniUpravovaniROB = 0;

                                    int HodnotaOpravneniVycitaniROS = 0;
                                    int HodnotaOpravneniUpravovaniROS = 0;

                                    try
                                    {

                                        // When Polozka is null the loop is skipped, and the
                                        // matching roles below are saved with all four masks at 0.
                                        if (response.IszrOdpoved.IszrVypisOpravneniPolozkyDataResponse.Polozka != null)
                                        {
                                            foreach (IszrVypisOpravneniPolozky.PolozkaType polozka in response.IszrOdpoved.IszrVypisOpravneniPolozkyDataResponse.Polozka)
                                            {
                                                int pristup = 0;

                                                // KodRpp is read as an XmlNode array, and the first
                                                // node's text is split on '-'. Example "101-2-5":
                                                // register part 101 means ROB, access 2 means read
                                                // and write, item 5 maps to DatumNarozeni. Codes
                                                // other than 101 and 102 are ignored.
                                                string[] RppKod = ((System.Xml.XmlNode[])polozka.KodRpp)[0].InnerText.Split('-');
                                                nProverenyRegistr = null;
                                                //101 - ROB Pouze základní údaje
                                                //102 - ROS Pouze základní údaje
                                                //103 - ROB Plný registr
                                                //104 - ROS Plný registr
                                                //105 - ROB Plný registr s rozšiřujícím výpisem

                                                if (RppKod[0] == "101") nProverenyRegistr = enRegistr.ROB;
                                                if (RppKod[0] == "102") nProverenyRegistr = enRegistr.ROS;


                                                if (nProverenyRegistr != null)
                                                {
                                                    // A non-numeric access part throws a DataException
                                                    // that quotes the code. A code with fewer than two
                                                    // parts throws IndexOutOfRangeException here, and
                                                    // one with fewer than three parts throws it at the
                                                    // item lookup below.
                                                    if (!Int32.TryParse(RppKod[1], out pristup))
                                                    {
                                                        throw new Syvafen.Core.Exceptions.DataException(String.Format("Nelze získat příznak typu oprávnění z kódu RPP:  {0}", ((System.Xml.XmlNode[])polozka.KodRpp)[0].InnerText));

                                                    }
                                                    if (nProverenyRegistr == enRegistr.ROB)
                                                    {
                                                        // The first ROB item seeds the read mask with 1
                                                        // before any flag is added. The write mask gets no
                                                        // seed.
                                                        if (HodnotaOpravneniVycitaniROB == 0)
                                                            HodnotaOpravneniVycitaniROB = 1;

                                                        enOpravneniROB? opravneniROB = PrevedKodRppNaOpravneniROB(RppKod[2]);


                                                        // Access 1 adds the flag to the read mask only.
                                                        // Access above 1 adds it to both masks. Access 0 or
                                                        // below adds nothing beyond the seed.
                                                        if (opravneniROB != null)
                                                        {
                                                            //Přístup pro čtení
                                                            if (pristup == 1)
                                                            {
                                                                nastavHodnotuOpravneni(ref HodnotaOpravneniVycitaniROB, (enOpravneniROB)opravneniROB);
                                                            }
                                                            //Přístup pro čtení a zápis
                                                            if (pristup > 1)
                                                            {
                                                                nastavHodnotuOpravneni(ref HodnotaOpravneniVycitaniROB, (enOpravneniROB)opravneniROB);
                                                                nastavHodnotuOpravneni(ref HodnotaOpravneniUpravovaniROB, (enOpravneniROB)opravneniROB);
                                                            }
                                                        }
                                                    }
                                                    if (nProverenyRegistr == enRegistr.ROS)
                                                    {
                                                        // The first ROS item seeds the read mask with 1024.
                                                        // The write mask starts at 0.
                                                        if (HodnotaOpravneniVycitaniROS == 0)
                                                            HodnotaOpravneniVycitaniROS = 1024;

                                                        enOpravneniROS? opravneniROS = PrevedKodRppNaOpravneniROS(RppKod[2]);


                                                        // Same access rule as for ROB: 1 means read only,
                                                        // above 1 means read and write. Unknown item codes
                                                        // add nothing.
                                                        if (opravneniROS != null)
                                                        {
                                                            //Přístup pro čtení
                                                            if (pristup == 1)
                                                            {
                                                                nastavHodnotuOpravneni(ref HodnotaOpravneniVycitaniROS, (enOpravneniROS)opravneniROS);
                                                            }
                                                            //Přístup pro čtení a zápis
                                                            if (pristup > 1)
                                                            {
                                                                nastavHodnotuOpravneni(ref HodnotaOpravneniVycitaniROS, (enOpravneniROS)opravneniROS);
                                                                nastavHodnotuOpravneni(ref HodnotaOpravneniUpravovaniROS, (enOpravneniROS)opravneniROS);
                                                            }
                                                        }
                                                    }

                                                }
                                            }
                                        }

                                        //projít všechny oprávnění agendy a činnosti
                                        foreach (var aplikace in aplikaces)
                                        {
                                            // Every application's permissions for this agenda are
                                            // updated, not only the one checked with
                                            // ExistujeAgendovaRole. Only the roles of this
                                            // activity in ROB and ROS change.
                                            foreach (var opravneni in aplikace.DejOpravneniPodleIdAgendy(agenda.IdAgenda))
                                            {

                                                List<AgendovaRole> agendoveRole = opravneni.DejAgendoveRolePodleCinnostiRegistru(cinnost.IdCinnost, enRegistr.ROB);

                                                foreach (var agendovaRole in agendoveRole)
                                                {


                                                    // The ROB masks computed above overwrite the stored
                                                    // values.
                                                    agendovaRole.VycetAtributu_R = HodnotaOpravneniVycitaniROB;
                                                    agendovaRole.VycetAtributu_W = HodnotaOpravneniUpravovaniROB;
                                                    agendovaRole.Ulozit();

                                                }

                                                List<AgendovaRole> agendoveRole2 = opravneni.DejAgendoveRolePodleCinnostiRegistru(cinnost.IdCinnost, enRegistr.ROS);
                                                foreach (var agendovaRole in agendoveRole2)
                                                {

                                                    // The ROS roles get the ROS masks, and the other
                                                    // registers are left untouched.
                                                    agendovaRole.VycetAtributu_R = HodnotaOpravneniVycitaniROS;
                                                    agendovaRole.VycetAtributu_W = HodnotaOpravneniUpravovaniROS;
                                                    agendovaRole.Ulozit();

                                                }

                                            }
                                        }

                                    }
                                    catch (Exception ex)
                                    {
                                        // Rethrows, ending the run. Roles and permissions saved
                                        // before the failure stay changed.
                                        throw ex;
                                    }
                                }

                            }

                        }

                    }

                }
                catch (Exception ex)
                {
                    throw ex;
                }
        }





        /// <summary>
        /// Maps the Nazev of an RPP AIS permission to one attribute value for ROB or ROS by exact
        /// string match. Several spellings share one value. A name not listed, or any other
        /// register, gives 0. Example: "Sídlo" under ROS gives 32.
        /// </summary>
        private int dejHodnotuOpravneniDleNazvuRPP(RppVypisOpravneni.UdajAisOpravneniAisType opravneniAis, enRegistr reg)
        {
            int hodnotaAtributu = 0;
            switch (reg)
            {
                case enRegistr.ROB:
                    switch (opravneniAis.Nazev)
                    {
                        case "Doručovací adresa":
                            hodnotaAtributu = 64;
                            break;
                        case "Příjmení":
                            hodnotaAtributu = 2;
                            break;
                        case "Jméno / jména":
                            hodnotaAtributu = 16;
                            break;
                        case "Adresa pobytu":
                            hodnotaAtributu = 32;
                            break;
                        case "Datum narození":
                            hodnotaAtributu = 128;
                            break;
                        case "Misto narození":
                        case "Místo a okres(stát) narození":
                        case "Okres / stát narození":
                            hodnotaAtributu = 256;
                            break;
                        case "Datum úmrtí":
                            hodnotaAtributu = 512;
                            break;
                        case "Datum nabytí právní moci rozhodnutí prohlášení za mrtvého":
                            hodnotaAtributu = 1024;
                            break;
                        case "Místo úmrtí":
                        case "Místo a okres(stát) úmrtí":
                        case "Okres / stát úmrtí":
                            hodnotaAtributu = 2048;
                            break;
                        case "Státní občanství":
                            hodnotaAtributu = 131072;
                            break;
                        case "Číslo a druh elektronicky čitelných dokladů":
                        case "Čísla elektronicky čitelných dokladů":
                            hodnotaAtributu = 16384;
                            break;
                        case "Typ a identifikátor datové schránky":
                        case "Datová schránka":
                            hodnotaAtributu = 4096;
                            break;
                    }
                    break;
                case enRegistr.ROS:
                    switch (opravneniAis.Nazev)
                    {
                        case "Datová schránka":
                            hodnotaAtributu = 1;
                            break;
                        case "IČO (Identifikační číslo osoby)":
                            hodnotaAtributu = 1024;
                            break;
                        case "Datum vzniku":
                            hodnotaAtributu = 256;
                            break;
                        case "Datum zániku":
                            hodnotaAtributu = 512;
                            break;
                        case "Právní stav":
                            hodnotaAtributu = 8;
                            break;
                        case "Statutární orgán":
                            hodnotaAtributu = 128;
                            break;
                        case "Sídlo":
                            hodnotaAtributu = 32;
                            break;
                        case "Obchodní jméno":
                            hodnotaAtributu = 2;
                            break;
                        case "Právní forma":
                            hodnotaAtributu = 4;
                            break;
                        case "Provozovna":
                        case "Datum zahájení činnosti v provozovně":
                        case "Datum ukončení činnosti v provozovně":
                        case "Adresa provozovny":
                        case "IČ provozovny":
                            hodnotaAtributu = 64;
                            break;
                        case "Fyzická osoba podnikatele":
                        case "AIFO podnikající fyzické osoby":
                        case "Jméno a příjmení podnikající fyzické osoby":
                            hodnotaAtributu = 16;
                            break;
                    }
                    break;
            }
            return hodnotaAtributu;
        }


        /// <summary>
        /// Adds a ROB flag to a mask only when the mask lacks it. Example: with mask 1, adding the
        /// same flag twice adds its value once. Plain addition without this check would double a
        /// value and change other bits.
        /// </summary>
        private void nastavHodnotuOpravneni(ref int hodnotaOpravneni, enOpravneniROB opravneni)
        {
            if (!((enOpravneniROB)hodnotaOpravneni).HasFlag(opravneni))
                hodnotaOpravneni += (int)opravneni;
        }

        /// <summary>
        /// The same guarded addition for ROS flags, using the ROS enum's HasFlag.
        /// </summary>
        private void nastavHodnotuOpravneni(ref int hodnotaOpravneni, enOpravneniROS opravneni)
        {
            if (!((enOpravneniROS)hodnotaOpravneni).HasFlag(opravneni))
                hodnotaOpravneni += (int)opravneni;
        }


        /// <summary>
        /// Calls the subscribers only when at least one is attached, on the caller's thread.
        /// </summary>
        private void raiseProgressEvent(int Poradi, int Celkem, string Napis)
        {
            if (ProgressEvent != null)
            {
                ProgressEvent(Poradi, Celkem, Napis);
            }
        }


        #region Testování odpovědi - otestuje odpověď a pokud je chyba, vrací chybový text

        /// <summary>
        /// Testuje odpověď na výsledek zpracování požadavku, pokud je špatný, vrací text s chybou, jinak vrací prázdný text
        /// </summary>
        /// <returns>Textová zpráva s výpisem chyby nebo prázdný text, pokud je odpověď v pořádku</returns>
        private string dejTextChybyStatusu(OdpovedInfoType odpoved)
        {
            // Builds the message from every status detail: the originator and recipient lines when
            // present, then an indented "subcode - description" line followed by a blank line.
            // Example: one detail with subcode X and description Y and no originator gives "    X
            // - Y" and two line breaks. Callers treat any non-empty result as a failure.
            StringBuilder builder = new StringBuilder();
            // With no details the result is empty and callers go on to read the data part. A null
            // Status throws NullReferenceException.
            if (odpoved.Status.VysledekDetail != null)
            {
                foreach (StatusTypeVysledekDetail detail in odpoved.Status.VysledekDetail)
                {
                    if (detail.Puvodce != null)
                        builder.Append(String.Format("Původce zprávy: {0}" + Environment.NewLine, detail.Puvodce.Item));
                    if (detail.Prijemce != null)
                        builder.Append(String.Format("Přijemce zprávy: {0}" + Environment.NewLine, detail.Prijemce.Item));

                    builder.Append(String.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine, detail.VysledekSubKod, detail.VysledekPopis));
                }
            }
            return builder.ToString();
        }

        /// <summary>
        /// Same formatting for the competence list reply. A separate overload is needed because
        /// each service namespace defines its own OdpovedInfoType and detail type.
        /// </summary>
        private string dejTextChybyStatusu(Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm.OdpovedInfoType odpoved)
        {
            StringBuilder builder = new StringBuilder();
            if (odpoved.Status.VysledekDetail != null)
            {
                foreach (Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm.StatusTypeVysledekDetail detail in odpoved.Status.VysledekDetail)
                {
                    if (detail.Puvodce != null)
                        builder.Append(String.Format("Původce zprávy: {0}" + Environment.NewLine, detail.Puvodce.Item));
                    if (detail.Prijemce != null)
                        builder.Append(String.Format("Přijemce zprávy: {0}" + Environment.NewLine, detail.Prijemce.Item));
                    builder.Append(String.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine, detail.VysledekSubKod, detail.VysledekPopis));
                }
            }
            return builder.ToString();
        }

        /// <summary>
        /// Same formatting for the version 3 competence list reply types.
        /// </summary>
        private string dejTextChybyStatusu(Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm3.OdpovedInfoType odpoved)
        {
            StringBuilder builder = new StringBuilder();
            if (odpoved.Status.VysledekDetail != null)
            {
                foreach (Syvafen.IDM.ISZR.RppVypisSeznamPusobnostiOvm3.StatusTypeVysledekDetail detail in odpoved.Status.VysledekDetail)
                {
                    if (detail.Puvodce != null)
                        builder.Append(String.Format("Původce zprávy: {0}" + Environment.NewLine, detail.Puvodce.Item));
                    if (detail.Prijemce != null)
                        builder.Append(String.Format("Přijemce zprávy: {0}" + Environment.NewLine, detail.Prijemce.Item));
                    builder.Append(String.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine, detail.VysledekSubKod, detail.VysledekPopis));
                }
            }
            return builder.ToString();
        }

        /// <summary>
        /// Same formatting for the agenda list reply types, used by all three agenda update
        /// methods.
        /// </summary>
        private string dejTextChybyStatusu(Syvafen.IDM.ISZR.RppVypisSeznamAgend.OdpovedInfoType odpoved)
        {
            StringBuilder builder = new StringBuilder();
            if (odpoved.Status.VysledekDetail != null)
            {
                foreach (Syvafen.IDM.ISZR.RppVypisSeznamAgend.StatusTypeVysledekDetail detail in odpoved.Status.VysledekDetail)
                {
                    if (detail.Puvodce != null)
                        builder.Append(String.Format("Původce zprávy: {0}" + Environment.NewLine, detail.Puvodce.Item));
                    if (detail.Prijemce != null)
                        builder.Append(String.Format("Přijemce zprávy: {0}" + Environment.NewLine, detail.Prijemce.Item));
                    builder.Append(String.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine, detail.VysledekSubKod, detail.VysledekPopis));
                }
            }
            return builder.ToString();
        }

        /// <summary>
        /// Same formatting for the item permissions reply types. The matrix methods then read
        /// VysledekDetail directly to look for NENIOPRAVNENIEGON.
        /// </summary>
        private string dejTextChybyStatusu(IszrVypisOpravneniPolozky.OdpovedInfoType odpoved)
        {
            StringBuilder builder = new StringBuilder();
            if (odpoved.Status.VysledekDetail != null)
            {
                foreach (IszrVypisOpravneniPolozky.StatusTypeVysledekDetail detail in odpoved.Status.VysledekDetail)
                {
                    if (detail.Puvodce != null)
                        builder.Append(String.Format("Původce zprávy: {0}" + Environment.NewLine, detail.Puvodce.Item));
                    if (detail.Prijemce != null)
                        builder.Append(String.Format("Přijemce zprávy: {0}" + Environment.NewLine, detail.Prijemce.Item));
                    builder.Append(String.Format("    {0} - {1}" + Environment.NewLine + Environment.NewLine, detail.VysledekSubKod, detail.VysledekPopis));
                }
            }
            return builder.ToString();
        }

        #endregion


        #region Načtení přihlašovacích a dalších informací


        /// <summary>
        /// Načtení potřebných informací pro odeslání požadavku na ISZR
        /// </summary>
        private void initialize()
        {
            AisData aisData = new AisData();
            // Looks up the AIS id by the token's code. The static _ais is then loaded by that id
            // and replaces any AIS set by an earlier instance.
            int idAis = aisData.GetIdAisByCode(_prihlasovaciToken.KodAis);

            // The employee object is built from the same static token.
            _zam = new Zamestnanec(_prihlasovaciToken);
            _ais = new Ais(idAis);

        }

        #endregion

    }
}
