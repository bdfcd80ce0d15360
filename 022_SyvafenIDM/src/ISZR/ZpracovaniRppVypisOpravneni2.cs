/*
 * Asks the RPP register, through the ISZR web service, for the permissions of a public authority
 * (message E295). Two static overloads each build a request with a header from
 * Spol.VytvorZadostInfoWS, call the service synchronously and log the exchange. On a failed call,
 * the error is recorded in the operational log and rethrown as EGONException. On success,
 * ZpracujOdpoved adds the response information to the existing operational log entry. The class
 * holds no state; each call creates its own proxy and request.
 */
using System;
using System.Web.Services.Protocols;
using Syvafen.IDM.ISZR.RppVypisOpravneni2;
using Syvafen.IDM.Business;
using Syvafen.Core.Exceptions;

namespace Syvafen.IDM.ISZR
{
    /// <summary>
    /// Zpracovani E295 - RppVypisOpravneni2 - Načtení oprávnění OVM
    /// </summary>
    public sealed class ZpracovaniRppVypisOpravneni2
    {
        #region public static functions

        /// <summary>
        /// Sends the request with the data element present but none of its filter fields set. None
        /// of the arguments are validated here.
        /// </summary>
        public static RppVypisOpravneni2ResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, string kodAgendy, string kodCinnosti, string kodOvm)
        {
            IszrRppVypisOpravneni2Service ws = new IszrRppVypisOpravneni2Service();
            RppVypisOpravneni2ResponseType response = null;

            #region request
            RppVypisOpravneni2Type request = new RppVypisOpravneni2Type();
            ZadostInfoIszrType zadostInfo;
            zadostInfo = (ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, kodAgendy, kodCinnosti, enRegistr.RPP, "Načtení oprávnění OVM", "E295", false, ws);
            // The shared header is copied field by field into this proxy's own ZadostInfoIszrType.
            request.ZadostInfo = new RppVypisOpravneni2.ZadostInfoIszrType() { Agenda = zadostInfo.Agenda, AgendaZadostId = zadostInfo.AgendaZadostId, AgendovaRole = zadostInfo.AgendovaRole, AisSpecified = zadostInfo.AisSpecified, Ais = zadostInfo.Ais, CasZadosti = zadostInfo.CasZadosti, DuvodUcel = zadostInfo.DuvodUcel, IszrZadostId = zadostInfo.IszrZadostId, Ovm = zadostInfo.Ovm, PredchoziZadostId = zadostInfo.PredchoziZadostId, PrioritaAis = zadostInfo.PrioritaAis, PrioritaAisSpecified = zadostInfo.PrioritaAisSpecified, Subjekt = zadostInfo.Subjekt, Uzivatel = zadostInfo.Uzivatel };

            request.Zadost = new RppVypisOpravneni2TypeZadost();
            request.Zadost.RppVypisOpravneni2Data = new RppVypisOpravneni2DataType();
            #endregion

            #region REQUEST

            try
            {
                // Any exception from the call, SOAP or transport, goes to the catch below.
                response = ws.IszrRppVypisOpravneni2(request);
            }
            catch (Exception e)
            {
                // The request is logged with the proxy before the error is added to the log entry
                // named by AgendaZadostId.
                Common.UlozLog(request, ws);

                //musime zaknihovat chybu
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), e.ToString());

                // Callers see the failure as EGONException carrying code E295 and the proxy.
                throw new EGONException("E295", e, ws);
            }
            #endregion

            #region RESPONSE
            // The request and response pair is logged before the response is processed and
            // returned.
            Common.UlozLog(request, response);

            ZpracujOdpoved(prihlasovaciToken, response);

            return response;
            #endregion
        }

        /// <summary>
        /// Like the first overload, but it can filter by one permission code and date, and it also
        /// sets AutorizaceInfo.
        /// </summary>
        public static RppVypisOpravneni2ResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, string kodAgendy, string kodCinnosti, string kodAgendyProOpravneni, DateTime datumAgendyProOpravneni)
        {
            IszrRppVypisOpravneni2Service ws = new IszrRppVypisOpravneni2Service();
            RppVypisOpravneni2Type request = new RppVypisOpravneni2Type();
            RppVypisOpravneni2ResponseType response;

            #region request
            ZadostInfoIszrType zadostInfo;
            zadostInfo = (ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, kodAgendy, kodCinnosti, enRegistr.RPP, "Načtení oprávnění OVM", "E295", false, ws);
            request.ZadostInfo = new RppVypisOpravneni2.ZadostInfoIszrType() { Agenda = zadostInfo.Agenda, AgendaZadostId = zadostInfo.AgendaZadostId, AgendovaRole = zadostInfo.AgendovaRole, AisSpecified = zadostInfo.AisSpecified, Ais = zadostInfo.Ais, CasZadosti = zadostInfo.CasZadosti, DuvodUcel = zadostInfo.DuvodUcel, IszrZadostId = zadostInfo.IszrZadostId, Ovm = zadostInfo.Ovm, PredchoziZadostId = zadostInfo.PredchoziZadostId, PrioritaAis = zadostInfo.PrioritaAis, PrioritaAisSpecified = zadostInfo.PrioritaAisSpecified, Subjekt = zadostInfo.Subjekt, Uzivatel = zadostInfo.Uzivatel };

            request.Zadost = new RppVypisOpravneni2TypeZadost();
            request.Zadost.RppVypisOpravneni2Data = new RppVypisOpravneni2DataType();

            // A null, empty or whitespace-only kodAgendyProOpravneni sends no filter at all, and
            // the date is then ignored.
            if (!string.IsNullOrWhiteSpace(kodAgendyProOpravneni))
            {
                request.Zadost.RppVypisOpravneni2Data.KodOpravneni = kodAgendyProOpravneni;

                // The date is sent only when it is later than yesterday's midnight, for example
                // any time today or later. Otherwise KDatuSpecified stays false and the serializer
                // leaves KDatu out.
                if (datumAgendyProOpravneni > DateTime.Today.AddDays(-1))
                {
                    request.Zadost.RppVypisOpravneni2Data.KDatu = datumAgendyProOpravneni;
                    request.Zadost.RppVypisOpravneni2Data.KDatuSpecified = true;
                }
            }
            #endregion

            #region AUTORIZACE

            // The combined flags are passed to Spol.DejAutorizaceInfo as an int to build
            // SeznamUdaju.
            enOpravneniRPP enumUdaj = enOpravneniRPP.KodAgendy | enOpravneniRPP.Cinnosti;

            request.AutorizaceInfo = new AutorizaceType() { SeznamUdaju = Spol.DejAutorizaceInfo((int)enumUdaj, enRegistr.RPP, "") };
            #endregion

            #region REQUEST

            try
            {
                response = ws.IszrRppVypisOpravneni2(request);
            }
            catch (Exception e)
            {
                // Same failure handling as the first overload: log the request, record the error,
                // then rethrow.
                Common.UlozLog(request, ws);

                //musime zaknihovat chybu
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), e.ToString());

                throw new EGONException("E295", e, ws);
            }
            #endregion

            #region RESPONSE
            Common.UlozLog(request, response);

            // Response handling here only updates the operational log and stores no permission
            // data.
            ZpracujOdpoved(prihlasovaciToken, response);

            return response;
            #endregion
        }

        #endregion

        #region private static functions

        /// <summary>
        /// Adds the response information to the existing operational log entry; it does nothing
        /// else with the response.
        /// </summary>
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RppVypisOpravneni2ResponseType response)
        {
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }

        #endregion
    }
}
