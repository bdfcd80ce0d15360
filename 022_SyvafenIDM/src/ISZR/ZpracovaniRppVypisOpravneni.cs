/*
 * Sends the RPP permissions-listing request in two variants: one filtered by OVM code, the other
 * by agenda code together with a validity date. Both build the shared header through
 * Spol.VytvorZadostInfoWS, copy it field by field into this service's header type, and fill the
 * paired choice arrays Items and ItemsElementName. After sending, each writes request and response
 * to the file log and records OdpovedInfo through ZpracujOdpoved. On failure each logs request and
 * service, records the error against the AgendaZadostId and rethrows it as EGONException with code
 * "E148".
 */
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using System;
using System.Collections.Generic;

namespace Syvafen.IDM.ISZR
{
    public sealed class ZpracovaniRppVypisOpravneni
    {
        /// <summary>
        /// Vypiš oprávnění.
        /// </summary>
        /// <param name="prihlasovaciToken">Data potřebná k identifikaci a autentifikaci subjektu žádajícího o služby systému pro ISZR.</param>
        /// <param name="kodAgendy">Kód agendy.</param>
        /// <param name="kodCinnosti">Kód činnosti v agendě.</param>
        /// <param name="kodOvm">Kód OVM, pro který se vypisují oprávnění.</param>
        /// <returns>Odpověď s vypsanými oprávněními.</returns>
        public static RppVypisOpravneni.RppVypisOpravneniResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, string kodAgendy, string kodCinnosti,
            string kodOvm)
        {
            RppVypisOpravneni.IszrRppVypisOpravneniService ws = new RppVypisOpravneni.IszrRppVypisOpravneniService();
            RppVypisOpravneni.RppVypisOpravneniResponseType response = null;
            RppVypisOpravneni.RppVypisOpravneniType request = new RppVypisOpravneni.RppVypisOpravneniType();


            // The shared header type is cast here and then copied, because the request needs this
            // service's own ZadostInfoIszrType.
            ZadostInfoIszrType zadostInfoIszrType = (ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, kodAgendy, kodCinnosti,
                    enRegistr.RPP, "Načtení oprávnění OVM", "E148", false, ws);

            // Only the fields listed here are sent, so a field added to the shared header must
            // also be copied here and in the other overload.
            request.ZadostInfo = new RppVypisOpravneni.ZadostInfoIszrType()
            {
                Agenda = zadostInfoIszrType.Agenda,
                AgendaZadostId = zadostInfoIszrType.AgendaZadostId,
                AgendovaRole = zadostInfoIszrType.AgendovaRole,
                AisSpecified = zadostInfoIszrType.AisSpecified,
                Ais = zadostInfoIszrType.Ais,
                CasZadosti = zadostInfoIszrType.CasZadosti,
                DuvodUcel = zadostInfoIszrType.DuvodUcel,
                IszrZadostId = zadostInfoIszrType.IszrZadostId,
                Ovm = zadostInfoIszrType.Ovm,
                PredchoziZadostId = zadostInfoIszrType.PredchoziZadostId,
                PrioritaAis = zadostInfoIszrType.PrioritaAis,
                PrioritaAisSpecified = zadostInfoIszrType.PrioritaAisSpecified,
                Subjekt = zadostInfoIszrType.Subjekt,
                Uzivatel = zadostInfoIszrType.Uzivatel
            };

            request.Zadost = new RppVypisOpravneni.RppVypisOpravneniTypeZadost();
            request.Zadost.RppVypisOpravneniData = new RppVypisOpravneni.RppVypisOpravneniDataType();


            // Items and ItemsElementName are parallel arrays: the name at each index tells the
            // serializer which choice element the value at that index is. For example, kodOvm
            // "123" gives Items ["123"] and ItemsElementName [KodOvm].
            List<object> list = new List<object>();
            List<RppVypisOpravneni.ItemsChoiceType> lst = new List<RppVypisOpravneni.ItemsChoiceType>();
            // A blank or whitespace-only code leaves both arrays empty, so the request is sent
            // with no filter.
            if (!string.IsNullOrWhiteSpace(kodOvm))
            {
                list.Add(kodOvm);
                lst.Add(RppVypisOpravneni.ItemsChoiceType.KodOvm);
            }
            request.Zadost.RppVypisOpravneniData.Items = list.ToArray();
            request.Zadost.RppVypisOpravneniData.ItemsElementName = lst.ToArray();

            try
            {
                response = ws.IszrRppVypisOpravneni(request);
            }
            catch (Exception ex)
            {
                Common.UlozLog(new object[] { request, ws });
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                // The original exception and the service object are kept inside EGONException for
                // the caller.
                throw new EGONException("E148", ex, ws);
            }

            //Pokud vrátí nějakou odpověď, tak ji zaevidujeme do logu.
            Common.UlozLog(new object[] { request, response });
            // ZpracujOdpoved only updates the operational log, so the caller still gets the raw
            // response.
            ZpracujOdpoved(prihlasovaciToken, response);

            return (response);
        }


        /// <summary>
        /// Vypiš oprávnění.
        /// </summary>
        /// <param name="prihlasovaciToken">Data potřebná k identifikaci a autentifikaci subjektu žádajícího o služby systému pro ISZR.</param>
        /// <param name="kodAgendy">Kód agendy.</param>
        /// <param name="kodCinnosti">Kód činnosti v agendě.</param>
        /// <param name="kodAgendyProOpravneni">Kód agendy, pro kterou se vypisují oprávnění.</param>
        /// <returns>Odpověď s vypsanými oprávněními.</returns>
        public static RppVypisOpravneni.RppVypisOpravneniResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, string kodAgendy, string kodCinnosti,
            string kodAgendyProOpravneni, DateTime datumAgendyProOpravneni)
        {
            RppVypisOpravneni.IszrRppVypisOpravneniService ws = new RppVypisOpravneni.IszrRppVypisOpravneniService();
            RppVypisOpravneni.RppVypisOpravneniResponseType response;
            RppVypisOpravneni.RppVypisOpravneniType request = new RppVypisOpravneni.RppVypisOpravneniType();

            // Like the other overload, this one copies the fields of the shared type into the
            // RppVypisOpravneni header type.
            ZadostInfoIszrType zadostInfoIszrType = (ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, kodAgendy, kodCinnosti,
                    enRegistr.RPP, "Načtení oprávnění OVM", "E148", false, ws);

            request.ZadostInfo = new RppVypisOpravneni.ZadostInfoIszrType()
            {
                Agenda = zadostInfoIszrType.Agenda,
                AgendaZadostId = zadostInfoIszrType.AgendaZadostId,
                AgendovaRole = zadostInfoIszrType.AgendovaRole,
                AisSpecified = zadostInfoIszrType.AisSpecified,
                Ais = zadostInfoIszrType.Ais,
                CasZadosti = zadostInfoIszrType.CasZadosti,
                DuvodUcel = zadostInfoIszrType.DuvodUcel,
                IszrZadostId = zadostInfoIszrType.IszrZadostId,
                Ovm = zadostInfoIszrType.Ovm,
                PredchoziZadostId = zadostInfoIszrType.PredchoziZadostId,
                PrioritaAis = zadostInfoIszrType.PrioritaAis,
                PrioritaAisSpecified = zadostInfoIszrType.PrioritaAisSpecified,
                Subjekt = zadostInfoIszrType.Subjekt,
                Uzivatel = zadostInfoIszrType.Uzivatel
            };

            request.Zadost = new RppVypisOpravneni.RppVypisOpravneniTypeZadost();
            request.Zadost.RppVypisOpravneniData = new RppVypisOpravneni.RppVypisOpravneniDataType();


            List<object> list = new List<object>();
            List<RppVypisOpravneni.ItemsChoiceType> lst = new List<RppVypisOpravneni.ItemsChoiceType>();
            // The agenda code and its date are added as a pair in this order; when the code is
            // blank the date is dropped as well, and the request is sent with no filter.
            if (!string.IsNullOrWhiteSpace(kodAgendyProOpravneni))
            {
                list.Add(kodAgendyProOpravneni);
                lst.Add(RppVypisOpravneni.ItemsChoiceType.KodAgendy);
                // The DateTime is boxed into the object array, so its element name must be
                // DatumPlatnostiAgendyOd at the same index. For example, code "A1" gives Items
                // ["A1", date] and names [KodAgendy, DatumPlatnostiAgendyOd].
                list.Add(datumAgendyProOpravneni);
                lst.Add(RppVypisOpravneni.ItemsChoiceType.DatumPlatnostiAgendyOd);
            }
            request.Zadost.RppVypisOpravneniData.Items = list.ToArray();
            request.Zadost.RppVypisOpravneniData.ItemsElementName = lst.ToArray();

            try
            {
                response = ws.IszrRppVypisOpravneni(request);
            }
            catch (Exception ex)
            {
                Common.UlozLog(new object[] { request, ws });
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new Core.Exceptions.EGONException("E148", ex, ws);
            }

            //Pokud vrátí nějakou odpověď, tak ji zaevidujeme do logu.
            Common.UlozLog(new object[] { request, response });
            ZpracujOdpoved(prihlasovaciToken, response);
            return (response);
        }

        /// <summary>
        /// Records the response header in the operational log entry that belongs to the token.
        /// </summary>
        private static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RppVypisOpravneni.RppVypisOpravneniResponseType response)
        {
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }
    }
}
