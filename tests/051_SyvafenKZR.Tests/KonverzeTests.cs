using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Runtime.CompilerServices;
using Syvafen.KZR.ISZR.VFR;
using Xunit;

namespace Syvafen.KZR.Tests
{
    public class KonverzeTests
    {
        private const string Obal = "<vf:VymennyFormat xmlns:vf=\"urn:cz:isvs:ruian:schemas:VymenneFormatyTypy:v1\"><vf:Hlavicka/>{0}</vf:VymennyFormat>";

        private static string NovyAdresar()
        {
            return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "vfr-" + Guid.NewGuid().ToString("N"))).FullName;
        }

        private static FileInfo Gz(string adresar, string nazev, string xml)
        {
            using (var gz = new GZipStream(File.Create(Path.Combine(adresar, nazev)), CompressionMode.Compress))
            using (var w = new StreamWriter(gz))
                w.Write(xml);
            return new FileInfo(Path.Combine(adresar, nazev));
        }

        private static FileInfo Vzorek(string adresar, [CallerFilePath] string tento = "")
        {
            return Gz(adresar, "20240105_OB_500011_UZSZ.xml.gz", File.ReadAllText(Path.Combine(Path.GetDirectoryName(tento), "VFR", "20240105_OB_500011_UZSZ.xml")));
        }

        [Fact]
        public void AMunicipalityFileBecomesRowsOfTheRuianTablesAndTheImportReachesTheDatabase()
        {
            var adresar = NovyAdresar();
            Vzorek(adresar);
            var log = new FileInfo(Path.Combine(adresar, "ruian.log"));
            var konverze = new Konverze(log);
            var soubor = konverze.DejSouboryObci(new DirectoryInfo(adresar)).Single();

            var radky = Konverze.NactiRadky(soubor, out SortedDictionary<string, int> preskoceno);
            Assert.Empty(preskoceno);
            Assert.Equal(new[] { "kzr_rn_obec", "kzr_rn_ulice", "kzr_rn_adresni_misto", "kzr_rn_adresni_misto" }, radky.Select(r => r.Tabulka));
            var obec = radky[0];
            Assert.Equal(500011, obec["kod"]);
            Assert.Equal("Zdiby", obec["nazev"]);
            Assert.Equal(3210, obec["okres_kod"]);
            Assert.Equal(2143, obec["pou_kod"]);
            Assert.Equal(4114m, obec["id_trans_ruian"]);
            Assert.Equal(new DateTime(2013, 7, 12), obec["plati_od"]);
            Assert.Equal("Zdibech", obec["mluv_char_pad_6"]);
            Assert.Equal(DBNull.Value, obec["mluv_char_pad_3"]);
            Assert.Equal(true, obec["je_pro_import"]);
            Assert.Equal(500011, radky[1]["obec_kod"]);
            Assert.Equal("Hlavní", radky[1]["nazev"]);
            Assert.Equal(new object[] { 21000001, 12m, 3, "a", 25066, 31000001, 700011 },
                new[] { "kod", "cislo_domovni", "cislo_orientacni_hodnota", "cislo_orientacni_pismeno", "adrp_psc", "stavobj_kod", "ulice_kod" }.Select(s => radky[2][s]));
            Assert.Equal(DBNull.Value, radky[3]["cislo_orientacni_pismeno"]);

            // Mono has no OLE DB: the import stops at its first call to the RUIAN store, after the rows were read and logged.
            var chyba = Record.Exception(() => konverze.ZpracujSoubor(soubor, false, true));
            Assert.IsType<NotImplementedException>(chyba.GetBaseException());
            var text = File.ReadAllText(log.FullName);
            Assert.Contains("20240105_OB_500011_UZSZ.xml.gz (plneni): AdresniMisto 2, Obec 1, Ulice 1", text);
            Assert.DoesNotContain("zapsano", text);
        }

        [Fact]
        public void AFirstLoadInsertsWhileAnUpdateRewritesByCodeAndKeepsTheImportFlag()
        {
            var radky = Konverze.NactiRadky(Vzorek(NovyAdresar()), out _);
            var obec = radky[0];

            var vlozeni = new List<KeyValuePair<string, object>>();
            var insert = Konverze.Prikaz(obec, false, vlozeni);
            Assert.StartsWith("Insert Into kzr_rn_obec (kod, nespravny, plati_od, id_trans_ruian, nz_id_globalni, nazev, mluv_char_pad_2,", insert);
            Assert.EndsWith("nuts_lau, je_pro_import) Values (" + string.Join(", ", vlozeni.Select(p => "?")) + ")", insert);
            Assert.Equal(obec.Hodnoty.Select(h => h.Hodnota), vlozeni.Select(p => p.Value));

            var zmena = new List<KeyValuePair<string, object>>();
            var update = Konverze.Prikaz(obec, true, zmena);
            Assert.StartsWith("Update kzr_rn_obec Set nespravny = ?, plati_od = ?, id_trans_ruian = ?, nz_id_globalni = ?, nazev = ?,", update);
            Assert.EndsWith("nuts_lau = ? Where kod = ?", update);
            Assert.DoesNotContain("je_pro_import", update);
            Assert.Equal(update.Count(c => c == '?'), zmena.Count);
            Assert.Equal(new KeyValuePair<string, object>("kod", 500011), zmena.Last());
            Assert.Equal("Zdiby", zmena.Single(p => p.Key == "nazev").Value);

            // An address point written by either statement carries the time of the import.
            Assert.Contains("datum_aktualizace = ?", Konverze.Prikaz(radky[2], true, new List<KeyValuePair<string, object>>()));
            Assert.IsType<DateTime>(radky[2]["datum_aktualizace"]);
        }

        [Fact]
        public void AFileWithoutADataBlockOrWithABadValueIsRefusedBeforeTheDatabase()
        {
            var adresar = NovyAdresar();
            var log = new FileInfo(Path.Combine(adresar, "ruian.log"));
            var bezDat = Gz(adresar, "20240106_ST_ZZSZ.xml.gz", string.Format(Obal, "<vf:Obce/>"));
            var chyba = Record.Exception(() => new Konverze(log).ZpracujSoubor(bezDat, true, true));
            Assert.IsType<VymennyFormatRUIANException>(chyba);
            Assert.Contains("nema blok Data", chyba.Message);
            Assert.False(log.Exists);

            var spatnyKod = Gz(adresar, "20240107_ST_ZZSZ.xml.gz", string.Format(Obal, "<vf:Data><vf:Ulice><vf:Ulice><Kod>12a</Kod></vf:Ulice></vf:Ulice></vf:Data>"));
            Assert.Contains("'12a' v Kod", Assert.Throws<VymennyFormatRUIANException>(() => Konverze.NactiRadky(spatnyKod, out _)).Message);

            // A day without changes: an empty Data block gives no rows and is no error.
            Assert.Empty(Konverze.NactiRadky(Gz(adresar, "20240108_ST_ZZSZ.xml.gz", string.Format(Obal, "<vf:Data/>")), out _));
        }

        [Fact]
        public void FeaturesWithoutATableAreCountedAndSkippedAndUnknownChildrenIgnored()
        {
            var adresar = NovyAdresar();
            var soubor = Gz(adresar, "20240109_ST_ZZSZ.xml.gz", string.Format(Obal, "<vf:Data><vf:Parcely><vf:Parcela><Id>5</Id></vf:Parcela></vf:Parcely>"
                + "<vf:Neco><vf:Prvek/><vf:Prvek/></vf:Neco><vf:Mop><vf:Mop><Kod>9</Kod><Nazev>Praha 1</Nazev><Nove>x</Nove><Obec><Kod>554782</Kod></Obec></vf:Mop></vf:Mop></vf:Data>"));

            var radky = Konverze.NactiRadky(soubor, out SortedDictionary<string, int> preskoceno);
            var mop = Assert.Single(radky);
            Assert.Equal(new[] { "kod", "nespravny", "plati_od", "id_trans_ruian", "nz_id_globalni", "nazev", "obec_kod" }, mop.Hodnoty.Select(h => h.Sloupec));
            Assert.Equal(554782, mop["obec_kod"]);
            Assert.Equal(new Dictionary<string, int> { ["Parcela"] = 1, ["Prvek"] = 2 }, preskoceno);
        }
    }
}
