/*
 * Asks the RPP register, through the ISZR web service, for one agenda and its activities in the
 * version 6 message format (E293), synchronously or asynchronously. The static PosliZadost
 * validates the inputs and runs the blocking path on a new instance. The two instance overloads
 * share a private core that builds _request and sends it on the instance's proxy. In async mode
 * the result reaches subscribers of Agenda6ZpracovanaEvent, so they must attach first.
 * ZpracujOdpoved is a separate step that takes a received response and inserts or updates the
 * matching local Cinnost records.
 */
using System;
using Syvafen.IDM.ISZR.RppVypisAgendu6;
using Syvafen.IDM.Business;
using Syvafen.Core.Exceptions;

namespace Syvafen.IDM.ISZR
{
    /// <summary>
    /// Pridane kvoli RPP 6.0
    ///
    /// Zpracovani E293 - RppVypisAgendu    - Seznam povolených AGEND s ČINNOSTMI (Za)
    /// </summary>
    public sealed class ZpracovaniRppVypisAgendu6
    {
        #region delegates

        /// <summary>
        /// Handler signature for Agenda6ZpracovanaEvent; the response argument is null after a
        /// failed asynchronous call.
        /// </summary>
        public delegate void NotifyAgenda6(RppVypisAgendu6ResponseType response);

        #endregion

        #region event

        /// <summary>
        /// Raised once from onAsyncCompleted for each finished asynchronous request, with the
        /// result or null.
        /// </summary>
        public event ZpracovaniRppVypisAgendu6.NotifyAgenda6 Agenda6ZpracovanaEvent;

        #endregion

        #region public static functions

        /// <summary>
        /// Checks all arguments, then sends the request on a fresh instance so that static calls
        /// share no request state.
        /// </summary>
        public static RppVypisAgendu6ResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, string kodAgendy, string kodCinnosti, string kodZjistovaneAgendy, DateTime datumPlatnostiAgendy)
        {
            if (prihlasovaciToken == null)
            {
                throw new ArgumentNullException("prihlasovaciToken");
            }

            // A null and an empty string are both reported as ArgumentNullException.
            if (string.IsNullOrEmpty(kodAgendy))
            {
                throw new ArgumentNullException(nameof(kodAgendy));
            }

            if (string.IsNullOrEmpty(kodCinnosti))
            {
                throw new ArgumentNullException(nameof(kodCinnosti));
            }

            if (string.IsNullOrEmpty(kodZjistovaneAgendy))
            {
                throw new ArgumentNullException(nameof(kodZjistovaneAgendy));
            }

            // The limit applies to each code separately: 15 characters pass, and 16 throw
            // ArgumentOutOfRangeException naming the parameter.
            if (kodAgendy.Length > 15)
            {
                throw new ArgumentOutOfRangeException(nameof(kodAgendy), "max 15 znaků");
            }

            if (kodCinnosti.Length > 15)
            {
                throw new ArgumentOutOfRangeException(nameof(kodCinnosti), "max 15 znaků");
            }

            if (kodZjistovaneAgendy.Length > 15)
            {
                throw new ArgumentOutOfRangeException(nameof(kodZjistovaneAgendy), "max 15 znaků");
            }

            ZpracovaniRppVypisAgendu6 zprava = new ZpracovaniRppVypisAgendu6(prihlasovaciToken);
            RppVypisAgendu6ResponseType tmp = zprava.PosliZadost(false, kodAgendy, kodCinnosti, kodZjistovaneAgendy, datumPlatnostiAgendy);

            return tmp;
        }

        #endregion

        #region async

        /// <summary>
        /// Returns at once with no argument checks; the result comes only through
        /// Agenda6ZpracovanaEvent.
        /// </summary>
        public void PosliZadost(string kodAgendy, string kodCinnosti, string kodZjistovaneAgendy, DateTime datumPlatnostiAgendy)
        {
            this.PosliZadost(true, kodAgendy, kodCinnosti, kodZjistovaneAgendy, datumPlatnostiAgendy);
        }

        /// <summary>
        /// Blocking call on an existing instance, also without the static overload's checks.
        /// </summary>
        public RppVypisAgendu6ResponseType PosliZadostSync(string kodAgendy, string kodCinnosti, string kodZjistovaneAgendy, DateTime datumPlatnostiAgendy)
        {
            return this.PosliZadost(false, kodAgendy, kodCinnosti, kodZjistovaneAgendy, datumPlatnostiAgendy);
        }

        #endregion

        #region private functions

        /// <summary>
        /// Builds a new _request on every call, replacing any earlier request held by this
        /// instance.
        /// </summary>
        private RppVypisAgendu6ResponseType PosliZadost(bool jeAsync, string kodAgendy, string kodCinnosti, string kodZjistovaneAgendy, DateTime datumPlatnostiAgendy)
        {
            _request = new RppVypisAgendu6Type();
            // KDatuSpecified is true only when the date is later than yesterday's midnight, for
            // example any time today or in the future. An older date or DateTime.MinValue leaves
            // the flag false, so the XML serializer omits KDatu.
            _request.Zadost = new RppVypisAgendu6TypeZadost() { RppVypisAgendu6Data = new RppVypisAgendu6DataType() { KodAgendy = kodZjistovaneAgendy, KDatu = datumPlatnostiAgendy, KDatuSpecified = datumPlatnostiAgendy > DateTime.Today.AddDays(-1) ? true : false } };

            #region AUTORIZACE

            // The combined flags are passed as an int, and Spol.DejAutorizaceInfo builds the list
            // of requested items from them.
            enOpravneniRPP enumUdaj = enOpravneniRPP.KodAgendy | enOpravneniRPP.Cinnosti;

            _request.AutorizaceInfo = new AutorizaceType() { SeznamUdaju = Spol.DejAutorizaceInfo((int)enumUdaj, enRegistr.RPP, "") };
            #endregion

            #region ZADOST INFO

            ZadostInfoIszrType zadostInfo;
            // kodAgendy and kodCinnosti describe the caller's own agenda and activity for the
            // request header; the queried agenda goes into KodAgendy above.
            zadostInfo = (ZadostInfoIszrType)Spol.VytvorZadostInfoWS(_prihlasovaciToken, kodAgendy, kodCinnosti, enRegistr.RPP, "Aktualizace seznamu agend a činností", "E293", false, this._sluzbaISZR);

            // Each header field is copied by hand into this proxy's ZadostInfoIszrType, so new
            // proxy fields need a matching assignment here.
            _request.ZadostInfo = new RppVypisAgendu6.ZadostInfoIszrType() { Agenda = zadostInfo.Agenda, AgendaZadostId = zadostInfo.AgendaZadostId, AgendovaRole = zadostInfo.AgendovaRole, AisSpecified = zadostInfo.AisSpecified, Ais = zadostInfo.Ais, CasZadosti = zadostInfo.CasZadosti, DuvodUcel = zadostInfo.DuvodUcel, IszrZadostId = zadostInfo.IszrZadostId, Ovm = zadostInfo.Ovm, PredchoziZadostId = zadostInfo.PredchoziZadostId, PrioritaAis = zadostInfo.PrioritaAis, PrioritaAisSpecified = zadostInfo.PrioritaAisSpecified, Subjekt = zadostInfo.Subjekt, Uzivatel = zadostInfo.Uzivatel };
            #endregion

            #region REQUEST

            try
            {
                if (jeAsync)
                {
                    // The handler is attached on every async call on this instance before the
                    // request starts.
                    _sluzbaISZR.IszrRppVypisAgendu6Completed += new IszrRppVypisAgendu6CompletedEventHandler(onAsyncCompleted);
                    _sluzbaISZR.IszrRppVypisAgendu6Async(_request);
                }
                else
                {
                    this._response = this._sluzbaISZR.IszrRppVypisAgendu6(this._request);
                }
            }
            catch (Exception e)
            {
                // For async calls the try only covers starting the request; failures that arrive
                // later are handled in onAsyncCompleted.
                if (!jeAsync)
                {
                    Common.UlozLog(this._request, this._sluzbaISZR);
                }

                //musime zaknihovat chybu
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(this._prihlasovaciToken, new Guid(this._request.ZadostInfo.AgendaZadostId), e.ToString());

                // Rethrown as EGONException with code E293 after the failure has been added to the
                // existing operational log entry.
                throw new EGONException("E293", e, _sluzbaISZR);
            }
            #endregion
            #region RESPONSE

            // Synchronous results are logged here; the async path logs the request and response
            // only in onAsyncCompleted, without calling LogProvozni.
            if (!jeAsync)
            {
                Common.UlozLog(this._request, this._response);
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(this._prihlasovaciToken, this._response.OdpovedInfo, jeAsync);
            }

            // For async calls this is the earlier value of _response, null on a new instance.
            return this._response;

            #endregion
        }

        /// <summary>
        /// Completion callback for the async call; it runs when the service reply arrives.
        /// </summary>
        void onAsyncCompleted(object sender, IszrRppVypisAgendu6CompletedEventArgs e)
        {
            #region ulozime chybu a oznamime odberatele
            // On failure the error is logged and the event is raised with a null response, since
            // the caller of PosliZadost cannot catch anything thrown on the completion callback.
            if (e.Error != null)
            {
                Common.UlozLog(this._request, this._sluzbaISZR);

                //musime zaknihovat chybu
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(this._prihlasovaciToken, new Guid(this._request.ZadostInfo.AgendaZadostId), e.Error.ToString());

                raiseAgenda6ZpracovanaEvent(null);
                return;
            }
            #endregion

            #region response and save

            // On success the result is logged, then stored in _response, then given to subscribers
            // in that order.
            Common.UlozLog(this._request, e.Result);

            this._response = e.Result;

            //raise event
            raiseAgenda6ZpracovanaEvent(e.Result);

            #endregion
        }

        private void raiseAgenda6ZpracovanaEvent(RppVypisAgendu6ResponseType response)
        {
            // When there are no subscribers the result is kept only in _response.
            if (this.Agenda6ZpracovanaEvent != null)
            {
                this.Agenda6ZpracovanaEvent(response);
            }
        }

        /// <summary>
        /// Each instance owns its proxy, and both the completion handler and the error logging
        /// refer to it.
        /// </summary>
        private IszrRppVypisAgendu6Service _sluzbaISZR = new IszrRppVypisAgendu6Service();
        private PrihlasovaciToken _prihlasovaciToken;
        private RppVypisAgendu6Type _request;
        private RppVypisAgendu6ResponseType _response;

        public ZpracovaniRppVypisAgendu6(PrihlasovaciToken prihlasovaciToken)
        {
            this._prihlasovaciToken = prihlasovaciToken;
        }

        /// <summary>
        /// Called by the caller with a received response, not by PosliZadost. It updates the
        /// operational log and then writes the activities to local records.
        /// </summary>
        public static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RppVypisAgendu6ResponseType response)
        {
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);

            // Without RppOdpoved or its data part, only the log is updated and no activity is
            // touched.
            if (response.RppOdpoved != null && response.RppOdpoved.RppVypisAgendu6DataResponse != null)
            {
                Agenda agenda = new Agenda();
                // In this version the agenda code is read directly from the data response, and the
                // local agenda is loaded by it.
                agenda.NaplnPodleKodu(response.RppOdpoved.RppVypisAgendu6DataResponse.KodAgendy);

                // A missing or zero-length activity list leaves the local records unchanged.
                if (response.RppOdpoved.RppVypisAgendu6DataResponse.SeznamCinnosti != null && response.RppOdpoved.RppVypisAgendu6DataResponse.SeznamCinnosti.Length > 0)
                {
                    foreach (Cinnost6Type ca in response.RppOdpoved.RppVypisAgendu6DataResponse.SeznamCinnosti)
                    {
                        // Matches by activity code: an existing record is updated, and otherwise a
                        // new Cinnost is created under this agenda's IdAgenda.
                        Cinnost cinnost = agenda.DejCinnost(ca.Kod);
                        if (!cinnost.Existuje())
                        {
                            cinnost = new Cinnost();
                            cinnost.IdAgenda = agenda.IdAgenda;
                            cinnost.Kod = ca.Kod;
                        }
                        cinnost.Nazev = ca.Nazev;
                        cinnost.Popis = ca.Popis;
                        // In this format the validity range comes from DatumVzniku and
                        // DatumZaniku.
                        cinnost.PlatnostOd = ca.DatumVzniku;
                        // When DatumZanikuSpecified is false, PlatnostDo is set to null, which
                        // clears any end date stored before.
                        if (ca.DatumZanikuSpecified)
                        {
                            cinnost.PlatnostDo = ca.DatumZaniku;
                        }
                        else
                        {
                            cinnost.PlatnostDo = null;
                        }

                        cinnost.Ulozit();
                    }
                }
            }
        }

        #endregion
    }
}
