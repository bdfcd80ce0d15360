using System;

using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.KZR.ISZR.OrgCtiZmenyAifo;
using Syvafen.KZR.ISZR.OrgCtiDavkuAifo;
using Syvafen.KZR.Business;
using Common = Syvafen.IDM.ISZR.Common;

namespace Syvafen.KZR.ISZR
{
    /// <summary>
    /// Třída zajišťující zpracování žádosti o čtení AIFO změn v organizační složce.
    /// Typ zprávy: OrgCtiZmenyAifo (E74)
    /// </summary>
    public static class ZpracovaniOrgCtiZmenyAifo
    {
        /// <summary>
        /// Odešle žádost o čtení AIFO změn v organizační složce.
        /// </summary>
        /// <param name="prihlasovaciToken">Daný přihlašovací token.</param>
        /// <param name="autorizacniToken">Daný autorizační token.</param>
        /// <param name="datumOd">Počáteční datum rozsahu pro hledání změn.</param>
        /// <param name="datumDo">Konečné datum rozsahu pro hledání změn.</param>
        /// <param name="pocetZaznamu">Maximální počet AIFO na dávku (default 1000). Má smysl 2-10000.</param>
        /// <param name="celyAis">Zda hledat změny ve všech adresářích (true), nebo jen v aktuálním (false).</param>
        /// <returns>Objekt odpovědi OrgCtiZmenyAifoResponseType.</returns>
        public static OrgCtiZmenyAifoResponseType PosliZadost(
            PrihlasovaciToken prihlasovaciToken,
            AutorizacniToken autorizacniToken,
            DateTime datumOd,
            DateTime datumDo,
            int pocetZaznamu = 1000,
            bool celyAis = false)
        {
            // Kontrola vstupů
            if (prihlasovaciToken == null)
            {
                throw new ArgumentNullException("prihlasovaciToken");
            }

            if (autorizacniToken == null)
            {
                throw new ArgumentNullException("autorizacniToken");
            }

            // Kontrola tokenů ještě v metodě, protože možná nepůjde přes NovaZadost
            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            // parametr pocetZaznamu musí být 2-10000
            if (pocetZaznamu < 2) pocetZaznamu = 2;
            // The count is clamped, not rejected. For example, 0 becomes 2 and 50000 becomes
            // 10000, so the request always carries a value from 2 to 10000.
            if (pocetZaznamu > 10000) pocetZaznamu = 10000;

            // Vytvoření zprávy
            OrgCtiZmenyAifoResponseType response;
            OrgCtiZmenyAifoType zprava = new OrgCtiZmenyAifoType();
            // The service proxy is created before ZadostInfo because VytvorZadostInfoWS receives
            // it. The same proxy is also passed to the logs and to EGONException when an error
            // occurs.
            IszrOrgCtiZmenyAifoService iszr = new IszrOrgCtiZmenyAifoService();

            // Nastavení Zadosti
            zprava.Zadost = new OrgCtiZmenyAifoTypeZadost();
            zprava.Zadost.OrgCtiZmenyAifoData = new CtiZmenyAifoDataType();
            zprava.Zadost.OrgCtiZmenyAifoData.CelyAis = celyAis;  // Nastavení parametru celyAis
            
            // Nastavení omezení podle datumů
            zprava.Zadost.OrgCtiZmenyAifoData.OrgOmezeni = new OrgOmezeniType();
            zprava.Zadost.OrgCtiZmenyAifoData.OrgOmezeni.DatumOd = datumOd;
            zprava.Zadost.OrgCtiZmenyAifoData.OrgOmezeni.DatumDo = datumDo;
            // This is the clamped value, not necessarily the caller's original argument.
            zprava.Zadost.OrgCtiZmenyAifoData.OrgOmezeni.PocetZaznamu = pocetZaznamu;

            // Nastavení AutorizaceInfo
            zprava.AutorizaceInfo = new OrgCtiZmenyAifo.AutorizaceType();
            // The list of requested data items is taken from the token's VycetAtributu.
            zprava.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(
                autorizacniToken.VycetAtributu, enRegistr.ROB, Constants.RobVerzeSchemata);

            // Po nastavení všeho, aby se všechny vlastnosti předaly správně v logu, nebo při chybovém hlášení
            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfoTemp = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(
                prihlasovaciToken, autorizacniToken, "Čtení změn AIFO", "E74", false, iszr);

            // Konverze typu
            zprava.ZadostInfo = new OrgCtiZmenyAifo.ZadostInfoIszrType
            {
                Agenda = zadostInfoTemp.Agenda,
                AgendaZadostId = zadostInfoTemp.AgendaZadostId,
                AgendovaRole = zadostInfoTemp.AgendovaRole,
                AisSpecified = zadostInfoTemp.AisSpecified,
                Ais = zadostInfoTemp.Ais,
                CasZadosti = zadostInfoTemp.CasZadosti,
                DuvodUcel = zadostInfoTemp.DuvodUcel,
                IszrZadostId = zadostInfoTemp.IszrZadostId,
                Ovm = zadostInfoTemp.Ovm,
                PredchoziZadostId = zadostInfoTemp.PredchoziZadostId,
                PrioritaAis = zadostInfoTemp.PrioritaAis,
                PrioritaAisSpecified = zadostInfoTemp.PrioritaAisSpecified,
                Subjekt = zadostInfoTemp.Subjekt,
                Uzivatel = zadostInfoTemp.Uzivatel,
            };

            // Komunikace
            try
            {
                // If the call fails, the request is logged with the proxy and the existing
                // operating log entry is annotated through AgendaZadostId. The error is then
                // rethrown as EGONException, so the caller never receives a null response.
                response = iszr.IszrOrgCtiZmenyAifo(zprava);
            }
            catch (Exception ex)
            {
                // Zpráva
                Common.UlozLog(zprava, iszr);

                // Poznámka do logu
                IDM.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(
                    prihlasovaciToken, new Guid(zprava.ZadostInfo.AgendaZadostId), ex.ToString());

                // Vyhození výjimky
                throw new EGONException("E74", ex, iszr);
            }

            // Kniha komunikací je až po dokončení, aby byly odchytnuty i handlerem chyby s pripadnou odpovedi
            Common.UlozLog(zprava, response);

            // Zpracování odpovědi
            KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo);

            // This returns only the first batch. The caller decides on paging through GetDavkaInfo
            // or ExistujiDalsiDavky, or leaves it to ZpracujVsechnyDavky.
            return response;
        }

        /// <summary>
        /// Odešle žádost o další stránku výsledků z E75 (GetNextDavka).
        /// </summary>
        /// <param name="prihlasovaciToken">Daný přihlašovací token.</param>
        /// <param name="autorizacniToken">Daný autorizační token.</param>
        /// <param name="predchoziZadostId">ID předchozí žádosti (E74 nebo E75).</param>
        /// <param name="cisloDavky">Číslo paćakované dávky (2, 3, 4...).</param>
        /// <param name="pocetDavek">Celkový počet dávek (z CisloDavky &lt; PocetDavek).</param>
        /// <returns>Objekt odpovědi OrgCtiDavkuAifoResponseType.</returns>
        public static OrgCtiDavkuAifoResponseType PosliZadostE75(
            PrihlasovaciToken prihlasovaciToken,
            AutorizacniToken autorizacniToken,
            string predchoziZadostId,
            int cisloDavky,
            int? pocetDavek = null)
        {
            // Kontrola vstupů
            if (prihlasovaciToken == null)
            {
                throw new ArgumentNullException("prihlasovaciToken");
            }

            if (autorizacniToken == null)
            {
                throw new ArgumentNullException("autorizacniToken");
            }

            // Kontrola tokenů
            ZpracovaniCommon.OverTokeny(prihlasovaciToken, autorizacniToken);

            // This is checked after token verification, so an invalid token is reported before a
            // missing previous request id.
            if (string.IsNullOrEmpty(predchoziZadostId))
            {
                throw new ArgumentNullException("predchoziZadostId");
            }

            // Batch 1 is the answer to the E74 request itself, so this request only makes sense
            // for batch 2 and above.
            if (cisloDavky <= 1)
            {
                throw new ArgumentException("Číslo dávky musí být větší než 1", "cisloDavky");
            }

            // Vytvoření zprávy
            OrgCtiDavkuAifoResponseType response;
            OrgCtiDavkuAifoType zprava = new OrgCtiDavkuAifoType();
            IszrOrgCtiDavkuAifoService iszr = new IszrOrgCtiDavkuAifoService();

            // Nastavení Zadosti
            zprava.Zadost = new OrgCtiDavkuAifoTypeZadost();
            zprava.Zadost.OrgCtiDavkuData = new OrgCtiDavkuAifo.OrgDavkaType();
            zprava.Zadost.OrgCtiDavkuData.CisloDavky = cisloDavky;
            
            // PocetDavek je nepovinný
            if (pocetDavek.HasValue)
            {
                // With XmlSerializer, PocetDavek is sent only when PocetDavekSpecified is true, so
                // both must be set together. When pocetDavek is null, the field is left out of the
                // request.
                zprava.Zadost.OrgCtiDavkuData.PocetDavek = pocetDavek.Value;
                zprava.Zadost.OrgCtiDavkuData.PocetDavekSpecified = true;
            }

            // Nastavení AutorizaceInfo
            zprava.AutorizaceInfo = new OrgCtiDavkuAifo.AutorizaceType();
            zprava.AutorizaceInfo.SeznamUdaju = Spol.DejAutorizaceInfo(
                autorizacniToken.VycetAtributu, enRegistr.ROB, Constants.RobVerzeSchemata);

            // Po nastavení všeho, aby se všechny vlastnosti předaly správně v logu, nebo při chybovém hlášení
            Syvafen.IDM.ISZR.ZadostInfoIszrType zadostInfoTemp = (Syvafen.IDM.ISZR.ZadostInfoIszrType)Spol.VytvorZadostInfoWS(
                prihlasovaciToken, autorizacniToken, "Čtení dávky AIFO", "E75", false, iszr);

            // Konverze typu
            zprava.ZadostInfo = new OrgCtiDavkuAifo.ZadostInfoIszrType
            {
                Agenda = zadostInfoTemp.Agenda,
                AgendaZadostId = zadostInfoTemp.AgendaZadostId,
                AgendovaRole = zadostInfoTemp.AgendovaRole,
                AisSpecified = zadostInfoTemp.AisSpecified,
                Ais = zadostInfoTemp.Ais,
                CasZadosti = zadostInfoTemp.CasZadosti,
                DuvodUcel = zadostInfoTemp.DuvodUcel,
                IszrZadostId = zadostInfoTemp.IszrZadostId,
                Ovm = zadostInfoTemp.Ovm,
                PredchoziZadostId = predchoziZadostId, // Nastaveno na ID předchozí žádosti (E74 nebo E75)
                PrioritaAis = zadostInfoTemp.PrioritaAis,
                PrioritaAisSpecified = zadostInfoTemp.PrioritaAisSpecified,
                Subjekt = zadostInfoTemp.Subjekt,
                Uzivatel = zadostInfoTemp.Uzivatel,
            };

            // Komunikace
            try
            {
                // On failure, the request is logged, the operating log entry is annotated and
                // EGONException is thrown, the same way as for the first request.
                response = iszr.IszrOrgCtiDavkuAifo(zprava);
            }
            catch (Exception ex)
            {
                // Zpráva
                Common.UlozLog(zprava, iszr);

                // Poznámka do logu
                IDM.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(
                    prihlasovaciToken, new Guid(zprava.ZadostInfo.AgendaZadostId), ex.ToString());

                // Vyhození výjimky
                throw new EGONException("E75", ex, iszr);
            }

            // Kniha komunikací je až po dokončení, aby byly odchytnuty i handlerem chyby s pripadnou odpovedi
            Common.UlozLog(zprava, response);

            // Zpracování odpovědi
            KZR.Business.LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo);

            return response;
        }

        /// <summary>
        /// Zpracuje odpověď z E74 a uloží změny AIFO do kzr_rob_osoba.
        /// Využívá OrgCtiZmenyAifoDataResponse.Hrany pro zjištění, která AIFO se změnila.
        /// </summary>
        /// <param name="prihlasovaciToken">Daný přihlašovací token.</param>
        /// <param name="autorizacniToken">Daný autorizační token.</param>
        /// <param name="response">Odpověď z OrgCtiZmenyAifo</param>
        /// <param name="datumZmeny">Datum zjištění změny (z DatumOd).</param>
        public static void ZpracujOdpovedAUlozHistorii(
            PrihlasovaciToken prihlasovaciToken,
            AutorizacniToken autorizacniToken,
            OrgCtiZmenyAifoResponseType response,
            DateTime datumZmeny)
        {
            // Kontrola vstupů
            if (response?.OrgOdpoved?.OrgCtiZmenyAifoDataResponse?.Hrany == null)
            {
                // A null response, or a response without an edge list, stores nothing and does not
                // open a database connection.
                return; // Nejsou žádné změny k zpracování
            }

            // Získání DataConnector pro ukládání
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.CoreIdmConnection);

            // Zpracování každé změněné hrany
            foreach (OrgCtiZmenyAifo.HranyTypeHrana hrana in response.OrgOdpoved.OrgCtiZmenyAifoDataResponse.Hrany)
            {
                // An edge missing either end is skipped without logging, because both the invalid
                // and the new identifier are needed for history.
                if (hrana.Zdroj != null && hrana.Cil != null)
                {
                    // Získání zkutečných AIFO z mapy pomocí DejAifo
                    Guid neplatneAifo = ZpracovaniCommon.DejAifo(response.MapaAifo, hrana.Zdroj.Value);
                    // Edges carry local values. MapaAifo from the same response translates them
                    // into the real identifiers.
                    Guid novyAifo = ZpracovaniCommon.DejAifo(response.MapaAifo, hrana.Cil.Value);

                    // Zpracování změny AIFO
                    ZpracujZmenuAifo(prihlasovaciToken, autorizacniToken, neplatneAifo, novyAifo, datumZmeny, dataConnector);
                }
            }
        }

        /// <summary>
        /// Zpracuje odpověď z E75 a uloží změny AIFO do kzr_rob_osoba.
        /// Využívá OrgCtiDavkuAifoDataResponse.Hrany pro zjištění, která AIFO se změnila.
        /// </summary>
        /// <param name="prihlasovaciToken">Daný přihlašovací token.</param>
        /// <param name="autorizacniToken">Daný autorizační token.</param>
        /// <param name="response">Odpověď z OrgCtiDavkuAifo</param>
        /// <param name="datumZmeny">Datum zjištění změny (z DatumOd).</param>
        public static void ZpracujOdpovedAUlozHistorii(
            PrihlasovaciToken prihlasovaciToken,
            AutorizacniToken autorizacniToken,
            OrgCtiDavkuAifoResponseType response,
            DateTime datumZmeny)
        {
            // Kontrola vstupů
            if (response?.OrgOdpoved?.OrgCtiDavkuAifoDataResponse?.Hrany == null)
            {
                return; // Nejsou žádné změny k zpracování
            }

            // Získání DataConnector pro ukládání
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.CoreIdmConnection);

            // Zpracování každé změněné hrany
            foreach (OrgCtiDavkuAifo.HranyTypeHrana hrana in response.OrgOdpoved.OrgCtiDavkuAifoDataResponse.Hrany)
            {
                // An edge missing either end is skipped without logging, as in the E74 handler.
                if (hrana.Zdroj != null && hrana.Cil != null)
                {
                    // Získání zkutečných AIFO z mapy pomocí DejAifo
                    Guid neplatneAifo = ZpracovaniCommon.DejAifo(response.MapaAifo, hrana.Zdroj.Value);
                    Guid novyAifo = ZpracovaniCommon.DejAifo(response.MapaAifo, hrana.Cil.Value);

                    // Zpracování změny AIFO
                    ZpracujZmenuAifo(prihlasovaciToken, autorizacniToken, neplatneAifo, novyAifo, datumZmeny, dataConnector);
                }
            }
        }

        /// <summary>
        /// Zpracuje jednotlivou změnu AIFO - aktualizuje kzr_rob_osoba a uloží do historie.
        /// </summary>
        /// <param name="prihlasovaciToken">Daný přihlašovací token.</param>
        /// <param name="autorizacniToken">Daný autorizační token.</param>
        /// <param name="zdrojAifo">Neplatné AIFO, které zmizelo.</param>
        /// <param name="cilAifo">Nové AIFO, které se objevilo.</param>
        /// <param name="datumZmeny">Datum zjištění změny.</param>
        /// <param name="dataConnector">DataConnector pro ukládání do databáze.</param>
        private static void ZpracujZmenuAifo(
            PrihlasovaciToken prihlasovaciToken,
            AutorizacniToken autorizacniToken,
            Guid zdrojAifo,
            Guid cilAifo,
            DateTime datumZmeny,
            DataConnector dataConnector)
        {
            // 1. Najít záznam v AIS, který má neplatnézdrojAifo (RobOsoba.Aifo)
            try
            {
                // The person is looked up by identifier, AIS code and agenda together. A failure
                // here is only logged, so the history record and deregistration still follow.
                RobOsoba robOsoba = new RobOsoba(zdrojAifo, prihlasovaciToken.KodAis, autorizacniToken.KodAgenda);
                
                // IdRobOsoba greater than zero means a matching stored person was found. Otherwise
                // nothing is marked.
                if (robOsoba.IdRobOsoba > 0)
                {
                    // Aktualizovat záznam kzr_rob_osoba
                    robOsoba.TypNazevDs = "ERR:NeplatneAIFO";
                    // The person is kept in storage. Only the marker in TypNazevDs records that
                    // the identifier is invalid.
                    robOsoba.Ulozit();
                }
            }
            catch (Exception ex)
            {
                // Zalogovat chybu při hledání
                Common.UlozLog(String.Format($"AIFO {zdrojAifo} nebylo nalezeno v kzr_rob_osoba"), ex);
            }

            // 2. Alokovat novýzáznam neplatných AIFO v kzr_rob_historicke_aifo
            UlozNeplatneAifoDoHistorie(zdrojAifo, prihlasovaciToken.KodAis, autorizacniToken.KodAgenda, cilAifo, datumZmeny, dataConnector);

            // 3. Odhlášení - E316 odhlásí neplatné AIFO pomocí ZpracovaniAisvOdhlasId
            try
            {
                // History is written before deregistration, and an exception there is rethrown.
                // Deregistration is therefore reached only after the history record was saved. A
                // failure here is only logged.
                Guid[] odhlaseno;
                ZpracovaniAisvOdhlasId.PosliZadost(prihlasovaciToken, autorizacniToken,
                    new Guid[] { zdrojAifo }, out odhlaseno);
            }
            catch (Exception ex)
            {
                // Zalogovat chybu
                Common.UlozLog(String.Format($"E316 odhlášení pro AIFO {zdrojAifo} se nezdařilo"), ex);
            }
        }

        /// <summary>
        /// Uloží záznam neplatného AIFO do historie.
        /// </summary>
        /// <param name="neplatneAifo">Neplatné AIFO.</param>
        /// <param name="ais">Číslo AIS.</param>
        /// <param name="kodAgenda">Kód agendy.</param>
        /// <param name="novyAifo">Nové AIFO.</param>
        /// <param name="datumZmeny">Datum změny.</param>
        /// <param name="dataConnector">DataConnector pro ukládání.</param>
        private static void UlozNeplatneAifoDoHistorie(
            Guid neplatneAifo,
            int ais,
            string kodAgenda,
            Guid novyAifo,
            DateTime datumZmeny,
            DataConnector dataConnector)
        {
            // One history record is kept per invalid identifier, AIS and agenda. It is inserted
            // the first time and updated on repeats. Any exception is logged and rethrown, which
            // stops processing of the remaining edges in the batch.
            try
            {
                // Použití třídy KZR.Business.RobHistorickeAifo pro uložení
                RobHistorickeAifo historie = new RobHistorickeAifo(neplatneAifo, ais, kodAgenda);

                // Pokud záznam neexistuje, vytvoříme nový
                if (historie.IdHistorickeAifo == Syvafen.Core.Defaults.DefaultInt || historie.IdHistorickeAifo == 0)
                {
                    // Nastavení hodnot
                    historie.NeplatneAifo = neplatneAifo;
                    // A new record gets IdRobOsoba 0 because no link to a stored person is made
                    // here.
                    historie.Ais = ais;
                    historie.KodAgenda = kodAgenda;
                    historie.Aifo = novyAifo;
                    historie.DatumZmeny = datumZmeny;
                    historie.IdRobOsoba = 0; // Pokud záznam neexistuje

                    // Uložení
                    historie.Ulozit();

                    Common.UlozLog(String.Format($"Vloženo nové neplatné AIFO do historie: {neplatneAifo}"));
                }
                else
                {
                    // Aktualizace existujícího záznamu
                    historie.Aifo = novyAifo;
                    // On update, only the new identifier and the date are replaced. All other
                    // fields of the existing record stay as they were.
                    historie.DatumZmeny = datumZmeny;
                    historie.Ulozit();

                    Common.UlozLog(String.Format($"Aktualizováno existující neplatné AIFO v historii: {neplatneAifo}"));
                }
            }
            catch (Exception ex)
            {
                // Chyba při ukládání
                Common.UlozLog(String.Format($"Chyba při ukládání do kzr_rob_historicke_aifo pomocí RobHistorickeAifo třídy"), ex);

                throw; // Reraise pro další zpracování
            }
        }

        /// <summary>
        /// Kontroluje, zda existují další dávky pro zpracování.
        /// </summary>
        /// <param name="response">Odpověď z E74 nebo E75</param>
        /// <returns>True, pokud existují další dávky (CisloDavky &lt; PocetDavek)</returns>
        public static bool ExistujiDalsiDavky(OrgCtiZmenyAifoResponseType response)
        {
            // This returns true only when the current batch number is below the total. For
            // example, batch 2 of 3 gives true and batch 3 of 3 gives false. Missing batch
            // information gives false.
            if (response?.OrgOdpoved?.OrgCtiZmenyAifoDataResponse?.OrgDavka == null)
            {
                return false;
            }

            var davka = response.OrgOdpoved.OrgCtiZmenyAifoDataResponse.OrgDavka;
            return davka.CisloDavky < davka.PocetDavek;
        }

        /// <summary>
        /// Vrátí informace o dávkování z odpovědi.
        /// </summary>
        /// <param name="response">Odpověď z E74 nebo E75</param>
        /// <returns>Tuple (aktuální dávka, celkový počet) nebo null</returns>
        public static (int CisloDavky, int PocetDavek)? GetDavkaInfo(OrgCtiZmenyAifoResponseType response)
        {
            // Null means the response carries no batch information. Callers then treat it as a
            // single batch.
            if (response?.OrgOdpoved?.OrgCtiZmenyAifoDataResponse?.OrgDavka == null)
            {
                return null;
            }

            var davka = response.OrgOdpoved.OrgCtiZmenyAifoDataResponse.OrgDavka;
            return (davka.CisloDavky, davka.PocetDavek);
        }

        /// <summary>
        /// Provádí kompletní cyklus stahování AIFO změn včetně dávkování.
        /// </summary>
        /// <param name="prihlasovaciToken">Daný přihlašovací token.</param>
        /// <param name="autorizacniToken">Daný autorizační token.</param>
        /// <param name="datumOd">Počáteční datum rozsahu pro hledání změn.</param>
        /// <param name="datumDo">Konečné datum rozsahu pro hledání změn.</param>
        /// <param name="pocetZaznamu">Maximální počet AIFO na dávku (default 1000). Má smysl 2-10000.</param>
        /// <param name="celyAis">Zda hledat změny ve všech adresářích (true), nebo jen v aktuálním (false).</param>
        /// <returns>Počet zpracovaných dávek</returns>
        public static int ZpracujVsechnyDavky(
            PrihlasovaciToken prihlasovaciToken,
            AutorizacniToken autorizacniToken,
            DateTime datumOd,
            DateTime datumDo,
            int pocetZaznamu = 1000,
            bool celyAis = false)
        {
            // The counter holds the number of requests sent, including the first E74 request. It
            // is not a number of changed identifiers.
            int pocetZpracovanych = 0;
            
            // První žádost (E74)
            var response = PosliZadost(prihlasovaciToken, autorizacniToken, datumOd, datumDo, pocetZaznamu, celyAis);
            // The first batch is counted even when its response contains no edges.
            pocetZpracovanych++;
            
            // Zpracování odpovědi z E74
            ZpracujOdpovedAUlozHistorii(prihlasovaciToken, autorizacniToken, response, datumOd);
            
            // Kontrola dalších dávek
            var davkaInfo = GetDavkaInfo(response);
            // Follow-up requests are sent only when the first response reports more than one
            // batch.
            if (davkaInfo.HasValue && davkaInfo.Value.PocetDavek > 1)
            {
                // Další žádosti (E75) - od dávky 2 do konce
                string predchoziZadostId = response.OdpovedInfo.AgendaZadostId;
                
                // The total is read once from the first response. For example, PocetDavek 4 sends
                // batches 2, 3 and 4 and the method returns 4.
                for (int cisloDavky = 2; cisloDavky <= davkaInfo.Value.PocetDavek; cisloDavky++)
                {
                    // Every follow-up refers to the AgendaZadostId of the first response, not to
                    // the previous batch. An exception here ends the loop, and any batches already
                    // processed stay stored.
                    var dalsiResponse = PosliZadostE75(prihlasovaciToken, autorizacniToken, 
                        predchoziZadostId, cisloDavky, davkaInfo.Value.PocetDavek);
                    pocetZpracovanych++;
                    
                    // Zpracování každé odpovědi z E75
                    ZpracujOdpovedAUlozHistorii(prihlasovaciToken, autorizacniToken, dalsiResponse, datumOd);
                }
            }
            
            // History records and deregistrations from earlier batches stay in place even if a
            // later batch fails.
            return pocetZpracovanych;
        }
    }
}
