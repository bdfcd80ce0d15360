using System;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Syvafen.Fenix.Com.UniServer;
using Syvafen.Fenix.Pohl;
using Syvafen.Fenix.Pohl.Business;
using Syvafen.Fenix.Pohl.Core;
using Syvafen.Fenix.Pohl.Podrozvaha;
using Syvafen.Fenix.Pohl.Reports;
using Syvafen.Fenix.Pohl.Reports.Filters;
using Syvafen.Fenix.Pohl.SpisovaSluzba;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Syvafen.Fenix.Pohl.Tests
{
    /// <summary>
    /// The module's jobs as the Fenix host runs them: CUniServer attached through the host's ODBC helper (the
    /// FenOdbcForNet stand-in) to the PostgreSQL database fenix_poh, schema pohl052 (FENIX_POHL_ODBC overrides the
    /// connection string), laid anew for each test from 003's tables and data, 052's tables and zkusebni_data.sql.
    /// The schema has DUAL and NVL, so the module takes it for Oracle over ODBC and runs its Oracle SQL.
    /// </summary>
    public class PohlJobsTests
    {
        private static readonly DateTime KDatu = new DateTime(2024, 12, 31);
        private readonly FenOdbcForNet.CFenOdbcForNetClass _odbc;

        public PohlJobsTests()
        {
            _odbc = new FenOdbcForNet.CFenOdbcForNetClass
            {
                ConnectionString = Environment.GetEnvironmentVariable("FENIX_POHL_ODBC") ??
                    "Driver={PostgreSQL Unicode};Server=localhost;Port=5432;Database=fenix_poh;Uid=fenix_poh;Pwd=fenix_poh;ConnSettings={SET search_path TO pohl052}"
            };
            string Soubor(string jmeno) => string.Join("\n", File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, jmeno))
                .Where(radek => !radek.Contains("search_path") && !radek.StartsWith("CREATE SCHEMA")));
            _odbc.SpustitSqlPrikaz("DROP SCHEMA IF EXISTS pohl052 CASCADE; CREATE SCHEMA pohl052; SET search_path TO pohl052;\n" +
                Soubor("fenix_poh.postgresql.sql") + Soubor("pohl.postgresql.sql") + Soubor("oracle_na_postgresql.sql") +
                Soubor("zkusebni_data_003.sql") + Soubor("zkusebni_data.sql"));
            new CUniServer().NacistKonfiguraciAplikaciZDatabazeFenix(_odbc);
        }

        private object Dotaz(string sql)
        {
            Array pole = null;
            return _odbc.SpustitSqlDotaz(sql, ref pole, (short)10) == 0 ? null : pole.GetValue(0, 0);
        }

        private static Pohledavka Nacist(int id)
        {
            var poh = new Pohledavka();
            poh.NaplnitDleId(id, KDatu);
            return poh;
        }

        [Fact]
        public void ReceivableLoadsWithChargesAndPaymentsAndRecomputesBalances()
        {
            var poh = Nacist(10);
            poh.ComputeBalances();
            Assert.Equal(700m, poh.OcplatPredpisSuma);
            Assert.Equal(2, poh.SplatkaSezAll.Count);
            Assert.Equal(400m, poh.ZustatekVypocitany);
            // the late instalment is linked to the second charge, the first one keeps 400 of its 500 open
            var predpisy = poh.OcplatSezAll.Cast<Ocplat>().OrderBy(o => o.OcplatId).ToList();
            Assert.Equal(new[] { 400m, 0m }, predpisy.Select(o => o.ZustatekVypocitany));

            var dleVs = new Pohledavka();
            dleVs.NaplnitDleVs(1100000123m, KDatu);
            Assert.Equal(10, dleVs.PohledavkaId);

            Assert.Throws<PohlException>(() => new Pohledavka().NaplnitDleId(0, KDatu));
            Assert.Throws<PohlException>(() => new Pohledavka().NaplnitDleId(999, KDatu));
            Assert.Throws<PohlException>(() => new Pohledavka().NaplnitDleVs(1100000999m, KDatu));

            // a charge whose payment-block flag is NULL loads as not blocked
            _odbc.SpustitSqlPrikaz("UPDATE poh_ocplat SET je_blokace_uhrad = NULL WHERE ocplat = 101");
            Assert.False(Nacist(10).OcplatSez.Cast<Ocplat>().Single(o => o.OcplatId == 101).JeBlokaceUhrad);
        }

        [Fact]
        public void CarryToNextYearAndArchiveYearKeepTheirRules()
        {
            // 12: the 2023 archive card of VS 1100000123, 13: its 2024 card already there
            _odbc.SpustitSqlPrikaz("INSERT INTO poh_pohl (pohl, rok, ico, var_sym, puv_vs, cis_pohl, typ_pohl, doba, zp_platby, dluznik, dat_pohl, penal, celkem_pohl, stav_pohl, spec_sym) VALUES " +
                "(12, 2023, 12345678, 1100000123, 0, '123', 5, 1, 1, 1, '2023-01-15', 0, 0, 0, 0), (13, 2024, 12345678, 1100000123, 0, '123', 5, 1, 1, 1, '2024-01-15', 0, 0, 0, 0)");
            var bezny = Nacist(10);
            Assert.Contains("pouze pro pohledávky v archivu", Assert.Throws<PohlException>(() => bezny.CreateClaimToNextYearFromSourceClaim(bezny, 2025, 2025, 0)).Message);
            var archivni = Nacist(12);
            Assert.Contains("již existuje", Assert.Throws<PohlException>(() => archivni.CreateClaimToNextYearFromSourceClaim(archivni, 2024, 2024, 0)).Message);

            Assert.Throws<PohlException>(() => archivni.MoveClaimToArchiveYear(2022));
            Assert.Throws<PohlException>(() => bezny.MoveClaimToArchiveYear(0));
        }

        [Fact]
        public void UnpaidListAndSymbolListFollowTheDateAndTheType()
        {
            var sez = new PohledavkaSez();
            sez.NaplnitNeuhrazeneKDatu(0, "5", KDatu, PohledavkaSez.EnTrideniSeznamu.VariabilnISymbol);
            Assert.Equal(new[] { 10 }, sez.Cast<Pohledavka>().Select(p => p.PohledavkaId));
            // before the first charge falls due nothing is unpaid
            sez.NaplnitNeuhrazeneKDatu(0, "5", new DateTime(2024, 1, 31), PohledavkaSez.EnTrideniSeznamu.VariabilnISymbol);
            Assert.Empty(sez.Cast<Pohledavka>());
            Assert.Throws<NullReferenceException>(() => sez.NaplnitNeuhrazeneKDatu(0, " ", KDatu, PohledavkaSez.EnTrideniSeznamu.PohledavkaId));

            Assert.Equal(new[] { 1100000045m, 1100000123m }, new PohledavkaSez().GetSeznamVSPredpisuProTypPohledavky(0, 5).OrderBy(v => v));
        }

        [Fact]
        public void ModuleSettingsAreSavedPerOwnerAndReadBack()
        {
            var konf = new Configuration();
            konf.Nacist(12345678m);
            konf.SetGeneralParameterString("POH_TEST_TEXT", "O'Neil");
            konf.SetGeneralParameterInt("POH_TEST_CISLO", 7);
            konf.Ulozit();

            var znovu = new Configuration();
            znovu.Nacist(12345678m);
            Assert.Equal("O'Neil", znovu.GetGeneralParameterString("POH_TEST_TEXT", ""));
            Assert.Equal(7, znovu.GetGeneralParameterInt("POH_TEST_CISLO", 0));
            var jiny = new Configuration();
            jiny.Nacist(87654321m);
            Assert.Equal("x", jiny.GetGeneralParameterString("POH_TEST_TEXT", "x"));

            znovu.SetGeneralParameterString("POH_NAZEV_DELSI_NEZ_TRICET_ZNAKU", "1");
            Assert.Throws<ArgumentException>(() => znovu.Ulozit());
        }

        [Fact]
        public void ConnectionTestAndVersion()
        {
            string vysledek;
            Assert.True(new ConnectionTest().Test(out vysledek), vysledek);
            Assert.Contains("Syvafen.Fenix.Pohl.dll", new ConnectionTest().GetVersion());
        }

        [Fact]
        public void TextReportsPairChargesAndListLatePaymentsWithProgress()
        {
            var reports = new Syvafen.Fenix.Pohl.Reports.Reports();
            string body, header, filtr;
            reports.ParovaniPredpisu(Nacist(10), out body, out header);
            Assert.Contains("1100000123", header);
            Assert.Contains("zůstatek 400.00", body);
            Assert.Contains("Předpis není spárován", body);

            int kroky = 0;
            reports.OnProgress += (krok, celkem, zprava) => kroky++;
            reports.NeuhrazenePredpisyPoSplatnosti(12345678m, 0, KDatu, "5", Syvafen.Fenix.Pohl.Reports.Reports.EnTypJednotky.Dny, 10, false, out body, out header, out filtr);
            Assert.Contains("1100000123", body);
            Assert.Contains("275", body);
            Assert.True(kroky > 0);
            // 275 days after the due date is less than 300
            reports.NeuhrazenePredpisyPoSplatnosti(12345678m, 0, KDatu, "5", Syvafen.Fenix.Pohl.Reports.Reports.EnTypJednotky.Dny, 300, false, out body, out header, out filtr);
            Assert.DoesNotContain("1100000123", body);

            reports.UhrazenoPoSplatnosti(12345678m, 0, KDatu, "5", false, false, out body, out header, out filtr);
            Assert.Contains("1100000123", body);
        }

        [Fact]
        public void AuditorReportsSumChargesPaymentsAndBalances()
        {
            var sestavy = new AuditorskeSestavy();
            string header;
            var a101 = sestavy.GenerateA101(12345678m, 0, "5", KDatu, false, out header);
            Assert.Matches(@"předpisy:\s+700\.00\s+zůstatek \(dluh\):\s+400\.00", a101);
            Assert.Contains("Novak Jan", sestavy.GenerateA101(12345678m, 0, "5", KDatu, false, out header));
            Assert.DoesNotContain("Novak Jan", sestavy.GenerateA101(12345678m, 0, "5", KDatu, true, out header));

            // no house number: the orientation number keeps its own letter
            _odbc.SpustitSqlPrikaz("UPDATE kdf_adresa SET cisdom = 0, ciso = 5, porc = 'a' WHERE adresa = 1");
            Assert.Contains("Novak Jan, Dlouha 5a, 110 00", sestavy.GenerateA101(12345678m, 0, "5", KDatu, false, out header));

            // upper bounds at ConMinDate mean no bound
            var a103 = sestavy.GenerateA103(EnA103Variant.A103, 12345678m, 0, new AuditorskeSestavyFiltrA103
                { TypPohledavkyIdSeznam = "5", PredpisSplatnostDo = new DateTime(1950, 1, 1), SplatkaUhradaDo = new DateTime(1950, 1, 1) }, false, out header);
            Assert.Contains("700.00", a103);
            Assert.Contains("300.00", a103);

            var a104 = sestavy.GenerateA104(12345678m, 0, new AuditorskeSestavyFiltrA104 { TypPohledavkyIdSeznam = "5" }, out header);
            Assert.Matches(@"Celkem:\s+700\.00\s+300\.00\s+400\.00", a104);
        }

        [Fact]
        public void TemporaryTableIsCreatedOnceUnderItsName()
        {
            var spol = new CSpolServer();
            Assert.Equal("poh_tmp_904_1", spol.CreateTemporaryTable("CREATE TABLE poh_tmp_904_1 (id integer)", "poh_tmp_904_1", true));
            _odbc.SpustitSqlPrikaz("INSERT INTO poh_tmp_904_1 VALUES (1)");
            Assert.Equal("poh_tmp_904_1", spol.CreateTemporaryTable("CREATE TABLE poh_tmp_904_1 (id integer)", "poh_tmp_904_1", false));
            Assert.Throws<PohlException>(() => spol.CreateTemporaryTable("CREATE TABLE poh_tmp_904_1 (id integer)", "poh_tmp_904_1", true));
        }

        [Fact]
        public void OffBalanceMoveNeedsTheOffBalanceTypeLink()
        {
            var poh = Nacist(10);
            var podrozvaha = new CPohlPodrozvaha { Id = poh.PohledavkaId, rok = poh.Rok, ico = (double)poh.Ico, var_sym = (double)poh.VarSym, typ_pohl_id = poh.TypPohledavkyId, dluznik_id = poh.DluznikId };
            string zprava = "";
            Assert.False(podrozvaha.PresunNaPodrozvahu(ref zprava));
            Assert.Contains("Nexistuje vazba", zprava);
        }

        [Fact]
        public void WasteFeeAndEvidenceRecordsAreSavedToTheReceivable()
        {
            var odpad = new KomunalniOdpad { PohledavkaId = 10, Prohlaseni = 'N' };
            odpad.Ulozit();
            Assert.True(odpad.KomunalniOdpadId > 0);
            Assert.Single(Nacist(10).KomunalniOdpadSez.Cast<KomunalniOdpad>());

            var evidence = new Evidence { PohledavkaId = 10 };
            evidence.Ulozit();
            Assert.Equal(1L, Convert.ToInt64(Dotaz("SELECT count(*) FROM poh_evid WHERE pohl = 10")));
        }

        [Fact]
        public void RecordsLoadedThroughTheListsAreSavedAsUpdates()
        {
            var dbServer = CUniServer.DbServer();
            _odbc.SpustitSqlPrikaz("INSERT INTO aplikace (id_apl, prefix_apl, nazev_apl, verze_apl, ver_dat_poc, ver_dat_kon, typ_apl, datum_inst, info_apl, spousteci_prik, serial_num) " +
                "VALUES (7, 'POH', 'Pohledavky', 1, 1, 1, 'A', '2024-01-01', '', '', '')");
            var aplikace = (System.Collections.IList)Activator.CreateInstance(typeof(Pohledavka).Assembly.GetType("Syvafen.Fenix.Pohl.Pohledavky.CAplikaceSez"), true);
            aplikace.GetType().GetMethod("NaplnitDleAplikace").Invoke(aplikace, new object[] { dbServer, "POH" });
            var apl = aplikace[0];
            apl.GetType().GetProperty("nazev_apl").SetValue(apl, "Pohledavky 2");
            apl.GetType().GetMethod("UlozitSe").Invoke(apl, new object[] { dbServer });
            Assert.Equal("Pohledavky 2", Dotaz("SELECT string_agg(nazev_apl, ',') FROM aplikace"));

            _odbc.SpustitSqlPrikaz("INSERT INTO poh_adr_pro_spisovku (id_adr_pro_spisovku, typ_adresata, prijmeni, jmeno, obec) VALUES (1, 0, 'Novak', 'Jan', 'Praha')");
            var adresy = (System.Collections.IList)Activator.CreateInstance(typeof(Pohledavka).Assembly.GetType("Syvafen.Fenix.Pohl.Pohledavky.CPohAdrProSpisovkuSez"), true);
            adresy.GetType().GetMethod("NaplintSeDleIdAdresaProSpisovku").Invoke(adresy, new object[] { 1, dbServer });
            var adresa = adresy[0];
            adresa.GetType().GetProperty("obec").SetValue(adresa, "Brno");
            adresa.GetType().GetMethod("UlozitSe").Invoke(adresa, new object[] { dbServer });
            Assert.Equal("Brno", Dotaz("SELECT string_agg(obec, ',') FROM poh_adr_pro_spisovku"));
        }

        [Fact]
        public void UserSettingIsReadByLoginApplicationAndItemName()
        {
            _odbc.SpustitSqlPrikaz("INSERT INTO sau_uziv_nast (id_nastaveni, id_login, id_apl, nazev_polozky, hodnota_polozky) VALUES (1, 5, 7, 'A', 'x'), (2, 5, 7, 'B', 'y')");
            var nastaveni = Activator.CreateInstance(typeof(Pohledavka).Assembly.GetType("Syvafen.Fenix.Pohl.Pohledavky.CSauUzivNast"), true);
            Assert.Equal("y", nastaveni.GetType().GetMethod("NaplnitSeUzivNastavenim").Invoke(nastaveni, new object[] { 5, (short)7, "B", CUniServer.DbServer() }));
        }

        [Fact]
        public void RecordsServiceReservesNumberStoresFileAndReadsDelivery()
        {
            var sklad = Path.Combine(Path.GetTempPath(), "eObec-test-" + Guid.NewGuid().ToString("N") + ".xml");
            Environment.SetEnvironmentVariable("SSL_EOBEC_STORE", sklad);
            try
            {
                var eObec = new CPohlEObec();
                eObec.RezervujCisloJednaci("Výzva k úhradě", "", "test", KDatu, 42, 12345678d);
                Assert.Equal("1/" + DateTime.Today.Year, eObec.CisloJednaci);
                Assert.Equal("Výzva k úhradě", Dotaz("SELECT vec FROM poh_rezervace_dokum WHERE cislo_jednaci = '" + eObec.CisloJednaci + "'"));

                string idSouboru = "";
                eObec.UlozSoubor(eObec.IdDokumentuZeSpisovky, "obsah", "vyzva.txt", "Výzva", ref idSouboru);
                var dokument = XDocument.Load(sklad).Root.Element("dokument");
                Assert.Equal("Výzva", (string)dokument.Attribute("nazev"));
                Assert.Equal(idSouboru, (string)dokument.Element("soubor").Attribute("id"));

                // not dispatched yet: the service reports an error
                DateTime datum = DateTime.MinValue;
                var zpusob = Syvafen.Fenix.Pohl.Core.Spol.enZpusobDoruceniVeSpisovce.enZpusobDoruceniVeSpisovce_Neurceno;
                Assert.Throws<Exception>(() => eObec.NactiDoruceni(eObec.IdDokumentuZeSpisovky, "", ref datum, ref zpusob));
                // the post office delivered a dispatch
                dokument.Add(new XElement("vypraveni", new XAttribute("id", 9), new XAttribute("doruceno", "Vyzvednuto"), new XAttribute("datum_doruceni", "2024-12-20")));
                dokument.Document.Save(sklad);
                eObec.NactiDoruceni(eObec.IdDokumentuZeSpisovky, "", ref datum, ref zpusob);
                Assert.Equal(Syvafen.Fenix.Pohl.Core.Spol.enZpusobDoruceniVeSpisovce.enZpusobDoruceniVeSpisovce_DodejkouDoruceno, zpusob);
                Assert.Equal(new DateTime(2024, 12, 20), datum);

                // a dispatch to a stored address hands back the service's dispatch id
                _odbc.SpustitSqlPrikaz("INSERT INTO poh_adr_pro_spisovku (id_adr_pro_spisovku, id_hlavni_dokum_ve_spisovce, typ_adresata, prijmeni, jmeno, obec) " +
                    "VALUES (1, '" + eObec.IdDokumentuZeSpisovky + "', 0, 'Novak', 'Jan', 'Praha')");
                int idAdresy = 1; string idVypraveni = "";
                eObec.ZalozVypraveni(ref idAdresy, ref idVypraveni);
                Assert.Equal((string)XDocument.Load(sklad).Root.Element("dokument").Elements("vypraveni").Last().Attribute("id"), idVypraveni);

                eObec.ZrusRezervaciCislaJednaciho(eObec.IdDokumentuZeSpisovky);
                Assert.Throws<Exception>(() => eObec.UlozSoubor(eObec.IdDokumentuZeSpisovky, "x", "a.txt", "a", ref idSouboru));
                // a dispatch needs the address for the records service
                int bezAdresy = 0; string vypraveni = "";
                Assert.Throws<Exception>(() => eObec.ZalozVypraveni(ref bezAdresy, ref vypraveni));
            }
            finally
            {
                Environment.SetEnvironmentVariable("SSL_EOBEC_STORE", null);
                File.Delete(sklad);
            }
        }
    }
}
