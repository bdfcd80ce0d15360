/*
 * Asks the RPP register, through the ISZR web service, for one agenda and its activities (message
 * E107), synchronously or asynchronously. The static PosliZadost validates the inputs, creates an
 * instance bound to a login token and runs the synchronous path. The instance overloads share one
 * private core that builds the request into _request and sends it on the instance's own service
 * proxy. In async mode the outcome is delivered through AgendaZpracovanaEvent, so handlers must be
 * attached before the call. ZpracujOdpoved is a separate step: the caller passes it a response,
 * and it writes the returned activities into local Cinnost records.
 */
using System;
using Syvafen.IDM.ISZR.RppVypisAgendu;
using Syvafen.IDM.Business;
using Syvafen.Core.Exceptions;

namespace Syvafen.IDM.ISZR
{
    /// <summary>
    /// Zpracovani E107 - RppVypisAgendu    - Seznam povolených AGEND s ČINNOSTMI (Za)
    /// </summary>
    public sealed class ZpracovaniRppVypisAgendu
    {
        #region delegates

        /// <summary>
        /// Handler signature for AgendaZpracovanaEvent; the response argument is null when the
        /// asynchronous call failed.
        /// </summary>
        public delegate void NotifyAgenda(RppVypisAgenduResponseType response);

        #endregion

        #region event

        /// <summary>
        /// Raised once from onAsyncCompleted for each finished asynchronous request, with either
        /// the service result or null on error.
        /// </summary>
        public event ZpracovaniRppVypisAgendu.NotifyAgenda AgendaZpracovanaEvent;

        #endregion

        #region public static functions

        /// <summary>
        /// Validates the arguments before creating a one-off instance, so every static call gets
        /// its own _request, _response and service proxy.
        /// </summary>
        public static RppVypisAgenduResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, string kodAgendy, string kodCinnosti, string kodZjistovaneAgendy, DateTime datumPlatnostiAgendy)
        {
            if (prihlasovaciToken == null)
            {
                throw new ArgumentNullException("prihlasovaciToken");
            }

            // A null or empty code is rejected with ArgumentNullException, not ArgumentException.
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

            // Each code is checked on its own: a 16-character code throws
            // ArgumentOutOfRangeException, while exactly 15 characters passes.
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

            ZpracovaniRppVypisAgendu zprava = new ZpracovaniRppVypisAgendu(prihlasovaciToken);
            RppVypisAgenduResponseType tmp = zprava.PosliZadost(false, kodAgendy, kodCinnosti, kodZjistovaneAgendy, datumPlatnostiAgendy);

            return tmp;
        }

        #endregion

        #region async

        /// <summary>
        /// Starts the request without waiting and without the static overload's argument checks;
        /// the response arrives only through AgendaZpracovanaEvent.
        /// </summary>
        public void PosliZadost(string kodAgendy, string kodCinnosti, string kodZjistovaneAgendy, DateTime datumPlatnostiAgendy)
        {
            this.PosliZadost(true, kodAgendy, kodCinnosti, kodZjistovaneAgendy, datumPlatnostiAgendy);
        }

        /// <summary>
        /// Blocking call on an existing instance; like the async overload it skips the length and
        /// null checks.
        /// </summary>
        public RppVypisAgenduResponseType PosliZadostSync(string kodAgendy, string kodCinnosti, string kodZjistovaneAgendy, DateTime datumPlatnostiAgendy)
        {
            return this.PosliZadost(false, kodAgendy, kodCinnosti, kodZjistovaneAgendy, datumPlatnostiAgendy);
        }

        #endregion

        #region private functions

        /// <summary>
        /// Core shared by all entry points: it builds a new request in _request, replacing any
        /// earlier one, then either sends it or starts it.
        /// </summary>
        private RppVypisAgenduResponseType PosliZadost(bool jeAsync, string kodAgendy, string kodCinnosti, string kodZjistovaneAgendy, DateTime datumPlatnostiAgendy)
        {
            _request = new RppVypisAgenduType();
            // kodZjistovaneAgendy is the agenda being asked about; kodAgendy and kodCinnosti are
            // only used below to fill ZadostInfo for the caller.
            _request.Zadost = new RppVypisAgenduTypeZadost() { RppVypisAgenduData = new RppVypisAgenduDataType() { KodAgendy = kodZjistovaneAgendy, DatumPlatnostiOd = datumPlatnostiAgendy } };

            #region AUTORIZACE

            // Both flags are combined and cast to int before Spol.DejAutorizaceInfo turns them
            // into the SeznamUdaju value.
            enOpravneniRPP enumUdaj = enOpravneniRPP.KodAgendy | enOpravneniRPP.Cinnosti;

            _request.AutorizaceInfo = new AutorizaceType() { SeznamUdaju = Spol.DejAutorizaceInfo((int)enumUdaj, enRegistr.RPP, "") };
            #endregion

            #region ZADOST INFO

            ZadostInfoIszrType zadostInfo;
            zadostInfo = (ZadostInfoIszrType)Spol.VytvorZadostInfoWS(_prihlasovaciToken, kodAgendy, kodCinnosti, enRegistr.RPP, "Aktualizace seznamu agend a činností", "E107", false, this._sluzbaISZR);

            // Copies ZadostInfo field by field into a new object of this proxy's type, so any
            // field added to the proxy must also be added here.
            _request.ZadostInfo = new RppVypisAgendu.ZadostInfoIszrType() { Agenda = zadostInfo.Agenda, AgendaZadostId = zadostInfo.AgendaZadostId, AgendovaRole = zadostInfo.AgendovaRole, AisSpecified = zadostInfo.AisSpecified, Ais = zadostInfo.Ais, CasZadosti = zadostInfo.CasZadosti, DuvodUcel = zadostInfo.DuvodUcel, IszrZadostId = zadostInfo.IszrZadostId, Ovm = zadostInfo.Ovm, PredchoziZadostId = zadostInfo.PredchoziZadostId, PrioritaAis = zadostInfo.PrioritaAis, PrioritaAisSpecified = zadostInfo.PrioritaAisSpecified, Subjekt = zadostInfo.Subjekt, Uzivatel = zadostInfo.Uzivatel };
            #endregion

            #region REQUEST

            try
            {
                if (jeAsync)
                {
                    // The completion handler is attached to this instance's proxy on every async
                    // call, before the request is started.
                    _sluzbaISZR.IszrRppVypisAgenduCompleted += new IszrRppVypisAgenduCompletedEventHandler(onAsyncCompleted);
                    _sluzbaISZR.IszrRppVypisAgenduAsync(_request);
                }
                else
                {
                    this._response = this._sluzbaISZR.IszrRppVypisAgendu(this._request);
                }
            }
            catch (Exception e)
            {
                // In async mode only the start of the call is inside the try, so the request is
                // logged here only for the synchronous path.
                if (!jeAsync)
                {
                    Common.UlozLog(this._request, this._sluzbaISZR);
                }

                //musime zaknihovat chybu
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(this._prihlasovaciToken, new Guid(this._request.ZadostInfo.AgendaZadostId), e.ToString());

                // Wraps the failure with the message code E107 and the proxy, after the error has
                // been recorded in the operational log.
                throw new EGONException("E107", e, _sluzbaISZR);
            }
            #endregion
            #region RESPONSE

            // The synchronous result is logged here; on the async path onAsyncCompleted logs the
            // request and response pair but does not call LogProvozni.
            if (!jeAsync)
            {
                Common.UlozLog(this._request, this._response);
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(this._prihlasovaciToken, this._response.OdpovedInfo, jeAsync);
            }

            // In async mode this returns whatever _response already held, which is null on a new
            // instance.
            return this._response;

            #endregion
        }

        void onAsyncCompleted(object sender, IszrRppVypisAgenduCompletedEventArgs e)
        {
            #region ulozime chybu a oznamime odberatele
            // On failure the error is logged and the event is raised with a null response, since
            // the caller of PosliZadost cannot catch anything thrown on the completion callback.
            if (e.Error != null)
            {
                Common.UlozLog(this._request, this._sluzbaISZR);

                //musime zaknihovat chybu
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(this._prihlasovaciToken, new Guid(this._request.ZadostInfo.AgendaZadostId), e.Error.ToString());

                raiseAgendaZpracovanaEvent(null);
                return;
            }
            #endregion

            #region response and save

            // On success the result is logged and stored in _response before subscribers are
            // notified, so a handler can read it through this instance.
            Common.UlozLog(this._request, e.Result);

            this._response = e.Result;

            //raise event
            raiseAgendaZpracovanaEvent(e.Result);

            #endregion
        }

        private void raiseAgendaZpracovanaEvent(RppVypisAgenduResponseType response)
        {
            // With no subscribers nothing is raised, and the result stays only in _response.
            if (this.AgendaZpracovanaEvent != null)
            {
                this.AgendaZpracovanaEvent(response);
            }
        }

        /// <summary>
        /// One proxy per instance; the async completion handler and error logging both use this
        /// same object.
        /// </summary>
        private IszrRppVypisAgenduService _sluzbaISZR = new IszrRppVypisAgenduService();
        private PrihlasovaciToken _prihlasovaciToken;
        private RppVypisAgenduType _request;
        private RppVypisAgenduResponseType _response;

        public ZpracovaniRppVypisAgendu(PrihlasovaciToken prihlasovaciToken)
        {
            this._prihlasovaciToken = prihlasovaciToken;
        }

        /// <summary>
        /// Not called by PosliZadost; the caller passes in a response it received, and this method
        /// updates the operational log and stores the returned activities.
        /// </summary>
        public static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RppVypisAgenduResponseType response)
        {
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);

            // If the response has no RppOdpoved or no data part, only the log entry is updated.
            if (response.RppOdpoved != null && response.RppOdpoved.RppVypisAgenduDataResponse != null)
            {
                Agenda agenda = new Agenda();
                // Loads the local agenda by the code the register returned; its IdAgenda is used
                // for any new activity.
                agenda.NaplnPodleKodu(response.RppOdpoved.RppVypisAgenduDataResponse.Agenda.Kod);

                if (response.RppOdpoved.RppVypisAgenduDataResponse.Agenda.SeznamCinnosti != null)
                {
                    foreach (CinnostAgendyEditType ca in response.RppOdpoved.RppVypisAgenduDataResponse.Agenda.SeznamCinnosti.CinnostAgendy)
                    {
                        // Upsert by activity code: an existing Cinnost is updated in place, and
                        // otherwise a new one is created under this agenda.
                        Cinnost cinnost = agenda.DejCinnost(ca.Kod);
                        if (!cinnost.Existuje())
                        {
                            cinnost = new Cinnost();
                            cinnost.IdAgenda = agenda.IdAgenda;
                            cinnost.Kod = ca.Kod;
                        }
                        cinnost.Nazev = ca.Nazev;
                        cinnost.Popis = ca.Popis;
                        cinnost.PlatnostOd = ca.DatumPlatnostiOd;
                        // Without DatumPlatnostiDoSpecified the valid-to date is cleared to null
                        // even if a value was stored before, so the activity becomes open-ended.
                        if (ca.DatumPlatnostiDoSpecified)
                        {
                            cinnost.PlatnostDo = ca.DatumPlatnostiDo;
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
