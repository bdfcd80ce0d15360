// Each step signs in as the scheduler's employee, asks the ISZR gateway through the Zpracovani* calls and records
// the outcome on the scheduler record of its register.
using System;
using System.Collections.Generic;
using System.Configuration;
using System.IO;
using System.Net;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;
using Syvafen.IDM.Data;
using Syvafen.KZR.Business;

namespace Syvafen.KZR.ISZR
{
    public class ZpracovaniNotifikaci
    {
        private const string cnstDuvod = "Aktualizace kopie registru";

        public delegate void Notify(int poradi, int celkem, string napis);
        public event Notify ProgressEvent;

        private volatile bool _stahovaniZruseno;

        /// <summary>Zastavi stahovani souboru RUIAN po souboru, ktery se prave stahuje.</summary>
        public void StahniSouboryRuianDoCancel()
        {
            _stahovaniZruseno = true;
        }

        /// <summary>Nacte soubory RUIAN (pri zadanem nactiNotifikace: true uplny stav statu, false zmeny) a soubory volebnich okrsku.</summary>
        public void NactiSouboryRuian(int kodAis, bool? nactiNotifikace, bool nactiVo)
        {
            Proved(kodAis, enRegistr.RUIAN, (token, autorizace, agenda) =>
            {
                if (nactiNotifikace.HasValue)
                    OverOdpoved(ZpracovaniRuianSouboryZmen.PosliZadost(token, autorizace, nactiNotifikace.Value ? TypVymennehoFormatuType.ST_UKSH : TypVymennehoFormatuType.ST_ZZSZ, RnSoubor.GetLastDatumSouboru()).OdpovedInfo);
                if (nactiVo)
                    OverOdpoved(ZpracovaniRuianSouboryZmen.PosliZadost(token, autorizace, TypVymennehoFormatuType.ST_UVOH, RnSoubor.GetLastDatumSouboruVO()).OdpovedInfo);
            });
        }

        /// <summary>Stahne denni soubory zmen RUIAN (yyyyMMdd_ST_ZZSZ.xml.zip) od posledniho nacteneho do vcerejska.</summary>
        public void StahniSouboryRuian(int kodAis)
        {
            _stahovaniZruseno = false;
            Proved(kodAis, enRegistr.RUIAN, (token, autorizace, agenda) =>
            {
                var adresar = Directory.CreateDirectory(new ApplicationConfig().AdresarSouboruRUIAN);
                var url = ConfigurationManager.AppSettings["UrlSouboruRUIAN"];
                var posledni = RnSoubor.GetLastDatumSouboru();
                var den = posledni == DateTime.MinValue ? DateTime.Today.AddDays(-1) : posledni.AddDays(1);
                var celkem = (int)(DateTime.Today - den).TotalDays;
                using (var web = new WebClient())
                {
                    for (int poradi = 1; den < DateTime.Today && !_stahovaniZruseno; den = den.AddDays(1), poradi++)
                    {
                        var nazev = den.ToString("yyyyMMdd") + "_ST_ZZSZ.xml.zip";
                        ProgressEvent?.Invoke(poradi, celkem, "Stahovaný soubor: " + nazev);
                        web.DownloadFile(url.TrimEnd('/') + "/" + nazev, Path.Combine(adresar.FullName, nazev));
                    }
                }
            });
        }

        public void NactiNotifikaceROB(int kodAis)
        {
            Proved(kodAis, enRegistr.ROB, (token, autorizace, agenda) =>
                OverOdpoved(ZpracovaniRobCtiZmeny.PosliZadost(token, autorizace, agenda.ISZRZmenaId).OdpovedInfo));
        }

        public void NactiNotifikaceROBAisv(int kodAis)
        {
            Proved(kodAis, enRegistr.ROB, (token, autorizace, agenda) =>
                OverOdpoved(ZpracovaniAisvCtiZmeny.PosliZadost(token, autorizace, agenda.ISZRZmenaId).OdpovedInfo));
        }

        public void NactiAZpracujNotifikaceROB(int kodAis)
        {
            Proved(kodAis, enRegistr.ROB, (token, autorizace, agenda) =>
                // The register requires a start time; it counts only where the agenda has no change ID yet. The
                // scheduler runs daily, so a first batch starts with the previous day.
                OverOdpoved(ZpracovaniRobCtiZmenyZaloz.PosliZadost(token, autorizace, agenda.ISZRZmenaId, DateTime.Today.AddDays(-1), null).OdpovedInfo));
        }

        public void ZpracujNotifikaceROB2(int kodAis)
        {
            NactiNotifikaceROB(kodAis);
        }

        /// <summary>Prihlasi k odberu notifikaci AISV osoby lokalni kopie ROB.</summary>
        public void PrihlasNotifikaceFxROB(int kodAis, out List<string> result)
        {
            var zpravy = new List<string>();
            Proved(kodAis, enRegistr.ROB, (token, autorizace, agenda) =>
            {
                var aifo = new List<Guid>();
                var conn = DataConnector.GetInstance(SQLConfig.enUloziste.Tabulky);
                using (var cmd = conn.GetNewCommand())
                {
                    cmd.CommandText = "Select aifo From kzr_rob_osoba Where aifo Is Not Null";
                    foreach (System.Data.DataRow row in conn.GetData(cmd).Rows)
                        aifo.Add(DAKonverze.ToGUID(row, "aifo").Value);
                }
                if (aifo.Count == 0)
                {
                    zpravy.Add("V lokalni kopii ROB nejsou zadne osoby k prihlaseni");
                    return;
                }
                var odpovedi = ZpracovaniAisvPrihlasId.PosliZadost(token, autorizace, aifo.ToArray(), out Guid[] vyrazene);
                zpravy.Add($"Prihlaseno {odpovedi.Length} davek, vyrazeno {vyrazene.Length} AIFO");
            });
            result = zpravy;
        }

        // Each ISZR proxy has its own OdpovedInfoType; all carry Status.VysledekKod and VysledekDetail[].VysledekPopis.
        private static void OverOdpoved(dynamic info)
        {
            if (info == null || info.Status == null || info.Status.VysledekKod.ToString() == "OK")
                return;
            var popis = info.Status.VysledekKod.ToString();
            if (info.Status.VysledekDetail != null)
                foreach (var detail in info.Status.VysledekDetail)
                    popis += " " + detail.VysledekPopis;
            throw new Exception("ISZR: " + popis);
        }

        private static void Proved(int kodAis, enRegistr registr, Action<PrihlasovaciToken, AutorizacniToken, SchedulerAgenda> krok)
        {
            var scheduler = new Syvafen.IDM.Business.Scheduler(kodAis, registr);
            try
            {
                var authService = new AuthService();
                var session = new AppSession();
                PrihlasovaciToken token;
                if (scheduler.Zamestnanec.ADUzivatel.Inicializovan)
                {
                    session.PrihlasitDomenove(scheduler.Zamestnanec.ADUzivatel.Domena, scheduler.Zamestnanec.ADUzivatel.Login);
                    token = authService.AutentizacePodleActiveDir(scheduler.Zamestnanec.ADUzivatel.Domena, scheduler.Zamestnanec.ADUzivatel.Login, kodAis);
                }
                else
                {
                    session.Prihlasit(scheduler.Zamestnanec.Login, scheduler.Zamestnanec.Heslo);
                    token = authService.AutentizacePodleJmenaHesla(scheduler.Zamestnanec.Login, scheduler.Zamestnanec.Heslo, kodAis);
                }
                Instance.CreateSession(session);
                var agenda = scheduler.SchedulerAgendaSeznam[0];
                var autorizace = authService.AutorizaceOpravneni(token, registr, enTypPristupu.Cteni, null, agenda.KodAgenda, agenda.KodCinnosti, cnstDuvod);
                if (autorizace == null)
                    throw new UnauthorizedAccessException("Autorizace pro registr " + registr + " byla odmitnuta.");
                krok(token, autorizace, agenda);
                scheduler.PosledniDokonceni = DateTime.Now;
                scheduler.Chyba = null;
                scheduler.Ulozit();
            }
            catch (Exception ex)
            {
                scheduler.Chyba = ex.Message.Length > 1000 ? ex.Message.Substring(0, 1000) : ex.Message;
                scheduler.Ulozit();
                throw;
            }
        }
    }
}
