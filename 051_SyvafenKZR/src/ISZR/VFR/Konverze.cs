// Imports the RUIAN exchange-format (VFR) files into the local RUIAN tables (kzr_rn_*).
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Xml;
using System.Xml.Linq;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.KZR.Business;

[assembly: InternalsVisibleTo("051_SyvafenKZR.Tests")]

namespace Syvafen.KZR.ISZR.VFR
{
    public class Konverze
    {
        private readonly FileInfo _log;

        public delegate void NotifyDetailni(int poradi, int celkem, string napis);
        public event NotifyDetailni NotifyDetailniEvent;

        /// <summary>Bez souboru logu: zapisy jdou do trasovaciho logu aplikace.</summary>
        public Konverze()
        {
        }

        public Konverze(FileInfo log)
        {
            _log = log;
        }

        /// <summary>Nejnovejsi soubor uplneho stavu statu (yyyyMMdd_ST_UKS*.xml.zip / .xml.gz), nebo null.</summary>
        public FileInfo DejSouborStatu(DirectoryInfo adresar)
        {
            return DejSoubory(adresar).Where(JeSouborStatu).LastOrDefault();
        }

        /// <summary>Soubory VFR (yyyyMMdd_*.xml.zip / .xml.gz) v adresari, serazene podle nazvu, tedy podle data.</summary>
        public FileInfo[] DejSouboryObci(DirectoryInfo adresar)
        {
            return DejSoubory(adresar).Where(f => !JeSouborStatu(f)).ToArray();
        }

        private static bool JeSouborStatu(FileInfo soubor)
        {
            return soubor.Name.IndexOf("_ST_UKS", StringComparison.OrdinalIgnoreCase) >= 0;
        }

        private static FileInfo[] DejSoubory(DirectoryInfo adresar)
        {
            return adresar.GetFiles("*.xml.*")
                .Where(f => f.Name.EndsWith(".xml.zip", StringComparison.OrdinalIgnoreCase) || f.Name.EndsWith(".xml.gz", StringComparison.OrdinalIgnoreCase))
                .OrderBy(f => f.Name, StringComparer.Ordinal).ToArray();
        }

        /// <summary>
        /// Precte prvky bloku Data souboru VFR a zapise je do tabulek kzr_rn_* uloziste RUIAN: pri plneni (aktualizace = false)
        /// je vklada, pri aktualizaci je podle kodu prepise, a kod, ktery jeste v tabulce neni, vlozi. Soubor se pak zapise do
        /// kzr_rn_soubor (podle nej se urcuje datum posledniho zpracovaneho souboru). Vse v jedne transakci.
        /// </summary>
        public void ZpracujSoubor(FileInfo soubor, bool aktualizace, bool zapsatLog)
        {
            var radky = NactiRadky(soubor, out SortedDictionary<string, int> preskoceno);
            if (zapsatLog)
                ZapisLogRUIAN($"{soubor.Name} ({(aktualizace ? "aktualizace" : "plneni")}): "
                    + string.Join(", ", radky.GroupBy(r => r.Prvek).OrderBy(g => g.Key, StringComparer.Ordinal).Select(g => g.Key + " " + g.Count()))
                    + (preskoceno.Count == 0 ? "" : "; preskoceno: " + string.Join(", ", preskoceno.Select(p => p.Key + " " + p.Value))));

            var uloziste = DataConnector.GetInstance(SQLConfig.enUloziste.RUIAN);
            uloziste.BeginTrans();
            try
            {
                for (int i = 0; i < radky.Count; i++)
                {
                    if (!aktualizace || Proved(uloziste, radky[i], true) == 0)
                        Proved(uloziste, radky[i], false);
                    if ((i + 1) % 100 == 0 || i + 1 == radky.Count)
                        NotifyDetailniEvent?.Invoke(i + 1, radky.Count, soubor.Name + ": " + radky[i].Prvek);
                }
                new RnSoubor(soubor.Name) { DatumZpracovani = DateTime.Now }.Ulozit();
                uloziste.CommitTrans();
            }
            catch
            {
                uloziste.RollbackTrans();
                throw;
            }
            if (zapsatLog)
                ZapisLogRUIAN($"{soubor.Name}: zapsano {radky.Count} zaznamu");
        }

        private static int Proved(DataConnector uloziste, RadekRuian radek, bool aktualizace)
        {
            var parametry = new List<KeyValuePair<string, object>>();
            using (var cmd = uloziste.GetNewCommand())
            {
                cmd.CommandText = Prikaz(radek, aktualizace, parametry);
                foreach (var parametr in parametry)
                    cmd.Parameters.AddWithValue("@" + parametr.Key, parametr.Value);
                return uloziste.ExecuteNonQuery(cmd);
            }
        }

        /// <summary>Insert radku, nebo (aktualizace) Update podle kodu; sloupce urcene jen pro vlozeni Update vynecha.</summary>
        internal static string Prikaz(RadekRuian radek, bool aktualizace, List<KeyValuePair<string, object>> parametry)
        {
            if (!aktualizace)
            {
                parametry.AddRange(radek.Hodnoty.Select(h => new KeyValuePair<string, object>(h.Sloupec, h.Hodnota)));
                return $"Insert Into {radek.Tabulka} ({string.Join(", ", radek.Hodnoty.Select(h => h.Sloupec))}) "
                    + $"Values ({string.Join(", ", radek.Hodnoty.Select(h => "?"))})";
            }
            var menene = radek.Hodnoty.Where(h => h.Sloupec != "kod" && !h.JenPriVlozeni).ToList();
            parametry.AddRange(menene.Select(h => new KeyValuePair<string, object>(h.Sloupec, h.Hodnota)));
            parametry.Add(new KeyValuePair<string, object>("kod", radek.Hodnoty.First(h => h.Sloupec == "kod").Hodnota));
            return $"Update {radek.Tabulka} Set {string.Join(", ", menene.Select(h => h.Sloupec + " = ?"))} Where kod = ?";
        }

        /// <summary>Radky tabulek kzr_rn_* z prvku bloku Data (vnoucata vf:Data, napr. vf:Obce/vf:Obec), v poradi souboru;
        /// prvky, pro ktere zadna tabulka neni, jen spocita.</summary>
        internal static List<RadekRuian> NactiRadky(FileInfo soubor, out SortedDictionary<string, int> preskoceno)
        {
            var radky = new List<RadekRuian>();
            preskoceno = new SortedDictionary<string, int>(StringComparer.Ordinal);
            using (var stream = Otevri(soubor, out IDisposable archiv))
            using (archiv)
            using (var reader = XmlReader.Create(stream))
            {
                while (reader.Read() && !(reader.NodeType == XmlNodeType.Element && reader.Depth == 1 && reader.LocalName == "Data"))
                {
                }
                if (reader.EOF)
                    throw new VymennyFormatRUIANException($"Soubor {soubor.Name} nema blok Data vymenneho formatu RUIAN.");
                if (reader.IsEmptyElement)
                    return radky;
                reader.Read();
                while (!reader.EOF && reader.Depth > 1)
                {
                    if (reader.NodeType != XmlNodeType.Element || reader.Depth != 3)
                    {
                        reader.Read();
                        continue;
                    }
                    var prvek = (XElement)XNode.ReadFrom(reader);
                    string nazev = prvek.Name.LocalName;
                    if (Prvky.TryGetValue(nazev, out KeyValuePair<string, string[]> mapa))
                        radky.Add(new RadekRuian(nazev, mapa.Key, mapa.Value.Select(s => s.Split(':'))
                            .Select(s => new HodnotaRuian(s[0], Preved(prvek, s[1], s[2]), s[1] == "v")).ToList()));
                    else
                    {
                        preskoceno.TryGetValue(nazev, out int n);
                        preskoceno[nazev] = n + 1;
                    }
                }
            }
            return radky;
        }

        /// <summary>Hodnota prvku na ceste jmen (bez jmennych prostoru); vice vyskytu se spoji oddelovacem Defaults.JoinSeparator.
        /// Typ: i cele cislo, n cislo, d datum, b ano/ne, x base64, s text; v (true) a t (ted) nejsou ze souboru.</summary>
        private static object Preved(XElement prvek, string typ, string cesta)
        {
            if (typ == "v")
                return true;
            if (typ == "t")
                return DateTime.Now;
            IEnumerable<XElement> uzly = new[] { prvek };
            foreach (string jmeno in cesta.Split('/'))
                uzly = uzly.Elements().Where(e => e.Name.LocalName == jmeno);
            var texty = uzly.Select(e => e.Value.Trim()).ToList();
            if (texty.Count == 0)
                return DBNull.Value;
            string text = string.Join(Defaults.JoinSeparator.ToString(), texty);
            try
            {
                switch (typ)
                {
                    case "i": return XmlConvert.ToInt32(text);
                    case "n": return XmlConvert.ToDecimal(text);
                    case "d": return XmlConvert.ToDateTime(text, XmlDateTimeSerializationMode.Unspecified);
                    case "b": return XmlConvert.ToBoolean(text);
                    case "x": return Convert.FromBase64String(text);
                    default: return text;
                }
            }
            catch (Exception ex) when (ex is FormatException || ex is OverflowException)
            {
                throw new VymennyFormatRUIANException($"{prvek.Name.LocalName}: hodnota '{text}' v {cesta} neni platna.", ex);
            }
        }

        // Sloupce "sloupec:typ:cesta" tak, jak je ctou tridy Rn* (Business) a hledani v Common.
        private static readonly string[] Zakladni = { "kod:i:Kod", "nespravny:b:Nespravny", "plati_od:d:PlatiOd", "id_trans_ruian:n:IdTransakce", "nz_id_globalni:n:GlobalniIdNavrhuZmeny" };
        private static readonly string[] Pojmenovany = Zakladni.Concat(new[] { "nazev:s:Nazev" }).ToArray();
        private static readonly string[] Pady = Enumerable.Range(2, 6).Select(i => $"mluv_char_pad_{i}:s:MluvnickeCharakteristiky/Pad{i}").ToArray();
        private static readonly string[] Symboly = { "vlajka_text:s:VlajkaText", "vlajka_obrazek:x:VlajkaObrazek", "znak_text:s:ZnakText", "znak_obrazek:x:ZnakObrazek" };

        private static KeyValuePair<string, string[]> P(string tabulka, IEnumerable<string> spolecne, params string[] dalsi)
        {
            return new KeyValuePair<string, string[]>(tabulka, spolecne.Concat(dalsi).ToArray());
        }

        private static readonly Dictionary<string, KeyValuePair<string, string[]>> Prvky = new Dictionary<string, KeyValuePair<string, string[]>>
        {
            ["Stat"] = P("kzr_rn_stat", Pojmenovany, "nuts_lau:s:NutsLau"),
            ["RegionSoudrznosti"] = P("kzr_rn_region_soudrznosti", Pojmenovany, "stat_kod:i:Stat/Kod", "nuts_lau:s:NutsLau"),
            ["Kraj"] = P("kzr_rn_kraj_1960", Pojmenovany, "stat_kod:i:Stat/Kod"),
            ["Vusc"] = P("kzr_rn_vusc", Pojmenovany, "reg_soudr_kod:i:RegionSoudrznosti/Kod", "nuts_lau:s:NutsLau"),
            ["Okres"] = P("kzr_rn_okres", Pojmenovany, "kraj_1960_kod:i:Kraj/Kod", "vusc_kod:i:Vusc/Kod", "nuts_lau:s:NutsLau"),
            ["Orp"] = P("kzr_rn_orp", Pojmenovany, "spravni_obec_kod:i:SpravniObecKod", "vusc_kod:i:Vusc/Kod"),
            ["Pou"] = P("kzr_rn_pou", Pojmenovany, "spravni_obec_kod:i:SpravniObecKod", "orp_kod:i:Orp/Kod"),
            ["Obec"] = P("kzr_rn_obec", Pojmenovany.Concat(Pady).Concat(Symboly), "status_kod:i:StatusKod", "okres_kod:i:Okres/Kod", "pou_kod:i:Pou/Kod",
                "cleneni_sm_rozsah_kod:i:CleneniSMRozsahKod", "cleneni_sm_typ_kod:i:CleneniSMTypKod", "nuts_lau:s:NutsLau", "je_pro_import:v:"),
            ["SpravniObvod"] = P("kzr_rn_spravni_obvod", Pojmenovany, "spravni_momc_kod:i:SpravniMomcKod", "obec_kod:i:Obec/Kod"),
            ["Mop"] = P("kzr_rn_mop", Pojmenovany, "obec_kod:i:Obec/Kod"),
            ["Momc"] = P("kzr_rn_momc", Pojmenovany.Concat(Pady).Concat(Symboly), "obec_kod:i:Obec/Kod", "mop_kod:i:Mop/Kod", "spravobv_kod:i:SpravniObvod/Kod"),
            ["CastObce"] = P("kzr_rn_cast_obce", Pojmenovany.Concat(Pady), "obec_kod:i:Obec/Kod"),
            ["KatastralniUzemi"] = P("kzr_rn_katastralni_uzemi", Pojmenovany.Concat(Pady), "existuje_digitalni_mapa:b:ExistujeDigitalniMapa", "obec_kod:i:Obec/Kod", "rizeni_id:n:RizeniId"),
            ["Zsj"] = P("kzr_rn_zsj", Pojmenovany.Concat(Pady), "katuz_kod:i:KatastralniUzemi/Kod", "charakter_zsj_kod:i:CharakterZsjKod", "vymera:n:Vymera"),
            ["Ulice"] = P("kzr_rn_ulice", Pojmenovany, "obec_kod:i:Obec/Kod"),
            ["StavebniObjekt"] = P("kzr_rn_stavebni_objekt", Zakladni, "cislo_domovni:s:CislaDomovni/CisloDomovni", "identifikacni_parcela_id:n:IdentifikacniParcela/Id",
                "typ_kod:i:TypStavebnihoObjektuKod", "zpusob_vyuziti_kod:i:ZpusobVyuzitiKod", "cobce_kod:i:CastObce/Kod", "momc_kod:i:Momc/Kod", "iskn_budova_id:n:IsknBudovaId",
                "dokonceni:d:Dokonceni", "druh_konstrukce_kod:i:DruhKonstrukceKod", "obestaveny_prostor:n:ObestavenyProstor", "pocet_bytu:n:PocetBytu",
                "pocet_podlazi:n:PocetPodlazi", "podlahova_plocha:n:PodlahovaPlocha", "pripoj_kanal_sit_kod:i:PripojeniKanalizaceKod", "pripoj_plyn_kod:i:PripojeniPlynKod",
                "pripoj_vodovod_kod:i:PripojeniVodovodKod", "je_vytah_kod:i:VybaveniVytahemKod", "zastavena_plocha:i:ZastavenaPlocha", "zpusob_vytapeni_kod:i:ZpusobVytapeniKod"),
            ["AdresniMisto"] = P("kzr_rn_adresni_misto", Zakladni, "cislo_domovni:n:CisloDomovni", "cislo_orientacni_hodnota:i:CisloOrientacni",
                "cislo_orientacni_pismeno:s:CisloOrientacniPismeno", "adrp_psc:i:Psc", "stavobj_kod:i:StavebniObjekt/Kod", "ulice_kod:i:Ulice/Kod", "vo_kod:i:VOKod",
                "datum_aktualizace:t:"),
            ["VolebniOkrsek"] = P("kzr_rn_vo", new[] { "kod:i:Kod", "cislo:i:Cislo", "obec_kod:i:Obec/Kod", "momc_kod:i:Momc/Kod", "poznamka:s:Poznamka",
                "plati_od:d:PlatiOd", "plati_do:d:PlatiDo", "id_trans_ruian:n:IdTransakce", "nz_id_globalni:n:GlobalniIdNavrhuZmeny" }),
        };

        public void ZapisLogRUIAN(string text)
        {
            if (_log == null)
            {
                new TraceLog().TraceAction(text, "Konverze.ZapisLogRUIAN");
                return;
            }
            File.AppendAllText(_log.FullName, DateTime.Now.ToString("HH:mm:ss") + " " + text + Environment.NewLine);
        }

        private static Stream Otevri(FileInfo soubor, out IDisposable archiv)
        {
            archiv = null;
            if (soubor.Name.EndsWith(".gz", StringComparison.OrdinalIgnoreCase))
                return new GZipStream(soubor.OpenRead(), CompressionMode.Decompress);
            var zip = ZipFile.OpenRead(soubor.FullName);
            archiv = zip;
            return zip.Entries.First().Open();
        }
    }

    /// <summary>Jeden radek tabulky kzr_rn_* precteny z prvku souboru VFR (kod je vzdy prvni hodnota).</summary>
    internal sealed class RadekRuian
    {
        public readonly string Prvek, Tabulka;
        public readonly List<HodnotaRuian> Hodnoty;

        public RadekRuian(string prvek, string tabulka, List<HodnotaRuian> hodnoty)
        {
            Prvek = prvek;
            Tabulka = tabulka;
            Hodnoty = hodnoty;
        }

        public object this[string sloupec] => Hodnoty.First(h => h.Sloupec == sloupec).Hodnota;
    }

    internal sealed class HodnotaRuian
    {
        public readonly string Sloupec;
        public readonly object Hodnota;
        /// <summary>Hodnota jen pro nove vkladany radek (je_pro_import obce si uzivatel meni sam).</summary>
        public readonly bool JenPriVlozeni;

        public HodnotaRuian(string sloupec, object hodnota, bool jenPriVlozeni)
        {
            Sloupec = sloupec;
            Hodnota = hodnota;
            JenPriVlozeni = jenPriVlozeni;
        }
    }
}
