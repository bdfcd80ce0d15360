// Stand-in for the RISRE budget web services of the state treasury portal that 049 (Syvafen.Fenix.Risre.Bussines)
// calls: document/literal SOAP 1.1, one Messaging Envelope in and one back, the service named by the last segment of
// the URL (Nastaveni.Risre.UrlBase & "B_..."). Listens on 127.0.0.1 only and keeps what it receives in memory:
//   B_EKIS_SP_REZ      a signed reservation (Rezervace) is kept under a new reservation number (RezervaceOdpoved);
//   B_EKIS_SP_REZ_AKT  a signed change (RezervaceZmena) of a kept reservation updates or closes it (RezervaceZmenaOdpoved);
//   B_EKIS_SP_ROP      a budget measure (RozpoctoveOpatreni) is kept under a new measure number, registered at once
//                      (RozpoctoveOpatreniOdpoved with DokladStatus 1);
//   B_SP_EKIS_ROP      a kept measure by chapter, year and document number (RozpoctoveOpatreniVypis);
//   B_EKIS_SP_PSK      a signed re-posting of actuals (PreuctovaniSkutecnosti) is kept under a new document number
//                      (PreuctovaniSkutecnostiOdpoved);
//   B_EKIS_SP_DBUV     a batch of bank accounts and owners (DavkaBankaUcetVlastnik) is kept under a processing id
//                      and checked item by item (DavkaOdpoved with its state);
//   B_SP_EKIS_STRO     a budget state request (RozpocetStavPozadavek) is kept as a batch whose result sums the kept
//                      measures' items of the chosen financial places (DavkaOdpoved with its state);
//   B_SP_EKIS_DSTAV    the state of a kept batch (DavkaDotaz): the list of its result messages (Inbox/SeznamZpravVypis);
//   B_SP_EKIS_INBOX    one result message (Inbox/ZpravaPozadavek): the batch result.
// A request it cannot take (unsigned, bad signature, unknown number or batch, missing data) gets the service's error
// answer: ZpracovaniChyba / ZpracovaniVysledek with TypMaximum "E". Malformed XML or an unknown service gets a SOAP fault.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Security.Cryptography.Xml;
using System.Text;
using System.Xml;
using System.Xml.Linq;

namespace RisreStub
{
    public class Rezervace
    {
        public string Cislo;
        public string DokladPuvodniCislo;
        public string MistoFinancni;
        public int PocetPolozek;
        public bool Uzavrena;
        public int PocetZmen;
    }

    public class Opatreni
    {
        public string Cislo;
        public string Kapitola;
        public string Rok;
        public string DokladPuvodniCislo;
        public DateTime DokladDatum;
        public int PocetPolozek;
        // Budget line (financial place, source, section, item, revenue/expenditure structure) -> amount.
        public readonly List<KeyValuePair<string[], decimal>> Polozky = new List<KeyValuePair<string[], decimal>>();
    }

    public class Davka
    {
        public string DavkaId;
        public string IdZpracovani;
        public string ZpravaId;
        public string MistoFinancni;
        // The result message that the inbox hands out for this batch.
        public XElement Vysledek;
    }

    public class RisreService
    {
        static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        static readonly XNamespace Msg = "urn:cz:mfcr:iissp:schemas:Messaging:v1";
        static readonly XNamespace Risre = "urn:cz:mfcr:iissp:schemas:Risre:v1";

        public readonly List<Rezervace> Rezervace = new List<Rezervace>();
        public readonly List<Opatreni> Opatreni = new List<Opatreni>();
        public readonly List<Davka> Davky = new List<Davka>();
        // Re-postings of actuals: document number -> external identifier and item count.
        public readonly Dictionary<string, KeyValuePair<string, int>> Preuctovani = new Dictionary<string, KeyValuePair<string, int>>();
        int _dalsiCislo = 1000001;

        class ChybaPozadavku : Exception
        {
            public readonly string Id;
            public ChybaPozadavku(string id, string text) : base(text) { Id = id; }
        }

        public string Zpracuj(string sluzba, string soapRequest)
        {
            var soap = XDocument.Parse(soapRequest);
            var obalka = soap.Descendants(Msg + "Envelope").FirstOrDefault();
            var telo = obalka?.Element(Msg + "EnvelopeBody");
            if (telo == null) throw new InvalidOperationException("V požadavku chybí obálka zprávy (Envelope/EnvelopeBody).");
            var obsah = telo.Elements().FirstOrDefault();
            var zprava = obsah?.Elements().FirstOrDefault();
            try
            {
                switch (sluzba)
                {
                    case "B_EKIS_SP_REZ":
                        OveritPodpis(obalka);
                        return Odpoved(Zalozit(Vyzadovat(zprava, "Rezervace")));
                    case "B_EKIS_SP_REZ_AKT":
                        OveritPodpis(obalka);
                        return Odpoved(Zmenit(Vyzadovat(zprava, "RezervaceZmena")));
                    case "B_EKIS_SP_ROP":
                        return Odpoved(PrijmoutOpatreni(Vyzadovat(zprava, "RozpoctoveOpatreni")));
                    case "B_SP_EKIS_ROP":
                        return Odpoved(VypisOpatreni(Vyzadovat(zprava, "RozpoctoveOpatreniDotaz")));
                    case "B_EKIS_SP_PSK":
                        OveritPodpis(obalka);
                        return Odpoved(Preuctovat(Vyzadovat(zprava, "PreuctovaniSkutecnosti")));
                    case "B_EKIS_SP_DBUV":
                        return Odpoved(PrijmoutDavku(Vyzadovat(zprava, "DavkaBankaUcetVlastnik")));
                    case "B_SP_EKIS_STRO":
                        return Odpoved(StavRozpoctu(Vyzadovat(zprava, "RozpocetStavPozadavek")));
                    case "B_SP_EKIS_DSTAV":
                        return Odpoved(StavDavky(Vyzadovat(zprava, "DavkaDotaz")));
                    case "B_SP_EKIS_INBOX":
                        return Odpoved(ZpravaInboxu(Vyzadovat(zprava, "ZpravaPozadavek")));
                    default:
                        throw new InvalidOperationException("Služba " + sluzba + " neexistuje.");
                }
            }
            catch (ChybaPozadavku ex)
            {
                return Odpoved(new XElement(Risre + "ZpravaRisre", new XElement(Risre + "ZpracovaniChyba", Hlaseni("E", ex.Id, ex.Message).Elements())));
            }
        }

        static XElement Vyzadovat(XElement zprava, string nazev)
        {
            if (zprava == null || zprava.Name.LocalName != nazev)
                throw new ChybaPozadavku("RIS|001", "Služba očekává zprávu " + nazev + ".");
            return zprava;
        }

        static string Hodnota(XElement e, string nazev) =>
            e.Descendants().FirstOrDefault(d => d.Name.LocalName == nazev)?.Value.Trim() ?? "";

        // The signature sits in the envelope footer and covers EnvelopeBody (reference "#EnvelopeBody").
        static void OveritPodpis(XElement obalka)
        {
            var doc = new XmlDocument();
            doc.LoadXml(obalka.ToString(SaveOptions.DisableFormatting));
            var podpis = doc.GetElementsByTagName("Signature", SignedXml.XmlDsigNamespaceUrl).OfType<XmlElement>().FirstOrDefault();
            if (podpis == null) throw new ChybaPozadavku("RIS|101", "Zpráva není podepsána.");
            var overeni = new SignedXml(doc);
            overeni.LoadXml(podpis);
            bool platny;
            try { platny = overeni.CheckSignature() && overeni.SignedInfo.References.OfType<Reference>().Any(r => r.Uri == "#EnvelopeBody"); }
            catch (Exception) { platny = false; }
            if (!platny) throw new ChybaPozadavku("RIS|102", "Podpis zprávy není platný.");
        }

        XElement Zalozit(XElement rez)
        {
            var doklad = Hodnota(rez, "DokladPuvodniCislo");
            var polozky = rez.Elements().Where(e => e.Name.LocalName == "Polozka").ToList();
            if (doklad == "") throw new ChybaPozadavku("RIS|201", "Chybí číslo původního dokladu.");
            if (polozky.Count == 0) throw new ChybaPozadavku("RIS|202", "Rezervace nemá žádnou položku.");
            var misto = Hodnota(polozky[0], "MistoFinancni");
            if (Rezervace.Any(r => r.DokladPuvodniCislo == doklad && r.MistoFinancni == misto))
                throw new ChybaPozadavku("RIS|203", "Rezervace s dokladem " + doklad + " už je založena.");
            var nova = new Rezervace { Cislo = (_dalsiCislo++).ToString(), DokladPuvodniCislo = doklad, MistoFinancni = misto, PocetPolozek = polozky.Count };
            Rezervace.Add(nova);
            return new XElement(Risre + "ZpravaRisre", new XElement(Risre + "RezervaceOdpoved",
                new XElement(Risre + "RezervaceIdentifikace", new XElement(Risre + "RezervaceCislo", nova.Cislo)),
                Hlaseni("I", "RIS|000", "Rezervace " + nova.Cislo + " byla založena (" + nova.PocetPolozek + " položek).")));
        }

        XElement Zmenit(XElement zmena)
        {
            var cislo = Hodnota(zmena, "RezervaceCislo");
            var rez = Rezervace.FirstOrDefault(r => r.Cislo == cislo);
            string chyba = rez == null ? "Rezervace " + cislo + " neexistuje." : rez.Uzavrena ? "Rezervace " + cislo + " je uzavřena." : null;
            if (chyba == null)
            {
                rez.PocetZmen++;
                if (Hodnota(zmena, "RezervaceUzavreniPriznak") == "true") rez.Uzavrena = true;
            }
            return new XElement(Risre + "ZpravaRisre", new XElement(Risre + "RezervaceZmenaOdpoved",
                new XElement(Risre + "RezervaceAktualizovanaPriznak", chyba == null ? "true" : "false"),
                chyba == null ? Hlaseni("I", "RIS|000", "Rezervace " + cislo + (rez.Uzavrena ? " byla uzavřena." : " byla aktualizována."))
                              : Hlaseni("E", "RIS|301", chyba)));
        }

        XElement PrijmoutOpatreni(XElement rop)
        {
            var nove = new Opatreni { Kapitola = Hodnota(rop, "Kapitola"), Rok = Hodnota(rop, "Rok"), DokladPuvodniCislo = Hodnota(rop, "DokladPuvodniCislo"), DokladDatum = DateTime.Today,
                                      PocetPolozek = rop.Elements().Count(e => e.Name.LocalName == "Polozka") };
            if (nove.Kapitola == "" || nove.Rok == "" || nove.DokladPuvodniCislo == "") throw new ChybaPozadavku("RIS|601", "Chybí kapitola, rok nebo číslo dokladu.");
            if (nove.PocetPolozek == 0) throw new ChybaPozadavku("RIS|602", "Rozpočtové opatření nemá žádnou položku.");
            foreach (var p in rop.Elements().Where(e => e.Name.LocalName == "Polozka"))
                nove.Polozky.Add(new KeyValuePair<string[], decimal>(RadekRozpoctu.Select(n => Hodnota(p, n)).ToArray(),
                    XmlConvert.ToDecimal(Hodnota(p, "Castka") == "" ? "0" : Hodnota(p, "Castka"))));
            if (Opatreni.Any(o => o.Kapitola == nove.Kapitola && o.Rok == nove.Rok && o.DokladPuvodniCislo == nove.DokladPuvodniCislo))
                throw new ChybaPozadavku("RIS|603", "Rozpočtové opatření s dokladem " + nove.DokladPuvodniCislo + " už je evidováno.");
            nove.Cislo = (Opatreni.Count(o => o.Kapitola == nove.Kapitola && o.Rok == nove.Rok) + 1).ToString();
            Opatreni.Add(nove);
            return new XElement(Risre + "ZpravaRisre", new XElement(Risre + "RozpoctoveOpatreniOdpoved",
                new XElement(Risre + "DokladRozpoctovyStav", Stav(nove).Elements().Where(e => e.Name.LocalName != "DokladPuvodniCislo")),
                Hlaseni("I", "RIS|000", "Rozpočtové opatření " + nove.Cislo + " bylo zaevidováno.")));
        }

        XElement VypisOpatreni(XElement dotaz)
        {
            string kapitola = Hodnota(dotaz, "Kapitola"), rok = Hodnota(dotaz, "Rok"), doklad = Hodnota(dotaz, "DokladPuvodniCislo"), cislo = Hodnota(dotaz, "RozpoctoveOpatreniCislo");
            var rop = Opatreni.FirstOrDefault(o => o.Kapitola == kapitola && o.Rok == rok && (doklad != "" ? o.DokladPuvodniCislo == doklad : o.Cislo == cislo));
            return new XElement(Risre + "ZpravaRisre", new XElement(Risre + "RozpoctoveOpatreniVypis",
                rop == null ? null : Stav(rop),
                rop == null ? Hlaseni("E", "RIS|604", "Rozpočtové opatření " + (doklad != "" ? doklad : cislo) + " v kapitole " + kapitola + "/" + rok + " neexistuje.")
                            : Hlaseni("I", "RIS|000", "Rozpočtové opatření " + rop.Cislo + " je zaevidováno.")));
        }

        static XElement Stav(Opatreni rop) =>
            new XElement(Risre + "DokladRozpoctovy",
                new XElement(Risre + "Kapitola", rop.Kapitola), new XElement(Risre + "Rok", rop.Rok),
                new XElement(Risre + "RozpoctoveOpatreniCislo", rop.Cislo), new XElement(Risre + "DokladPuvodniCislo", rop.DokladPuvodniCislo),
                new XElement(Risre + "DokladDatum", rop.DokladDatum.ToString("yyyy-MM-dd")), new XElement(Risre + "DokladStatus", "1"));

        XElement Preuctovat(XElement psk)
        {
            var polozky = psk.Elements().Count(e => e.Name.LocalName == "Polozka");
            if (polozky == 0) throw new ChybaPozadavku("RIS|801", "Přeúčtování nemá žádnou položku.");
            var cislo = "PS" + (Preuctovani.Count + 1).ToString("000000");
            Preuctovani[cislo] = new KeyValuePair<string, int>(Hodnota(psk, "IdentifikatorExterni"), polozky);
            return new XElement(Risre + "ZpravaRisre", new XElement(Risre + "PreuctovaniSkutecnostiOdpoved",
                new XElement(Risre + "PreuctovaniSkutecnostiIdentifikace", new XElement(Risre + "DokladCislo", cislo)),
                Hlaseni("I", "RIS|000", "Přeúčtování " + cislo + " bylo přijato.")));
        }

        static readonly string[] RadekRozpoctu = { "MistoFinancni", "Zdroj", "Paragraf", "PolozkaRozpoctova", "StrukturaPrijmovaVydajova" };

        XElement PrijmoutDavku(XElement davka)
        {
            var polozky = new List<XElement>();
            foreach (var p in davka.Elements().Where(e => e.Name.LocalName == "Polozka"))
            {
                var cislo = (string)p.Attribute("Cislo") ?? (polozky.Count + 1).ToString();
                bool ucet = Hodnota(p, "Cislo") != "" || Hodnota(p, "IBAN") != "";
                polozky.Add(new XElement(Risre + "Polozka", new XAttribute("Cislo", cislo), new XElement(Risre + "ZpracovaniPriznak", ucet ? "true" : "false"),
                    ucet ? null : Hlaseni("E", "RIS|403", "Položka " + cislo + " nemá číslo účtu ani IBAN.")));
            }
            if (polozky.Count == 0) throw new ChybaPozadavku("RIS|401", "Dávka nemá žádnou položku.");
            var id = Hodnota(davka, "DavkaIdExterni");
            return Zaradit(id != "" ? id : (string)davka.Attribute("DavkaID") ?? "", Hodnota(davka, "MistoFinancni"),
                new XElement(Risre + "DavkaBankaUcetVlastnikVysledek", polozky));
        }

        XElement StavRozpoctu(XElement pozadavek)
        {
            var mista = pozadavek.Elements().Where(e => e.Name.LocalName == "MistoFinancniVyber").Select(e => Hodnota(e, "Kod")).ToList();
            if (mista.Count == 0) throw new ChybaPozadavku("RIS|701", "Není vybráno žádné finanční místo.");
            var radky = Opatreni.SelectMany(o => o.Polozky).Where(p => mista.Contains(p.Key[0]))
                .GroupBy(p => string.Join("|", p.Key)).OrderBy(g => g.Key)
                .Select(g => new XElement(Risre + "RozpocetStav",
                    RadekRozpoctu.Select((n, i) => new XElement(Risre + n, g.First().Key[i])),
                    new XElement(Risre + "RozpocetSchvaleny", "0"),
                    new XElement(Risre + "RozpocetKonecny", XmlConvert.ToString(g.Sum(p => p.Value))),
                    new XElement(Risre + "RozpocetPoZmenach", XmlConvert.ToString(g.Sum(p => p.Value)))));
            return Zaradit(Hodnota(pozadavek, "DavkaIdExterni"), mista[0], new XElement(Risre + "RozpocetStavOdpoved",
                new XElement(Risre + "StavDatum", Hodnota(pozadavek, "StavDatum")),
                new XElement(Risre + "SestavaDatumCas", XmlConvert.ToString(DateTime.Now, XmlDateTimeSerializationMode.Local)),
                radky, Hlaseni("I", "RIS|000", "Stav rozpočtu: " + radky.Count() + " řádků.")));
        }

        // Keeps a batch with its result (processed at once) and answers its state.
        XElement Zaradit(string davkaId, string misto, XElement vysledek)
        {
            var nova = new Davka { DavkaId = davkaId, MistoFinancni = misto, IdZpracovani = Guid.NewGuid().ToString(), ZpravaId = Guid.NewGuid().ToString("N"), Vysledek = vysledek };
            Davky.Add(nova);
            return new XElement(Risre + "ZpravaRisre", new XElement(Risre + "DavkaOdpoved",
                new XElement(Risre + "Stav",
                    new XElement(Risre + "DavkaIdZpracovani", nova.IdZpracovani),
                    new XElement(Risre + "DavkaStatus", "1"),
                    new XElement(Risre + "ZpracovaniUkonceniPredpokladaneDatumCas", XmlConvert.ToString(DateTime.Now, XmlDateTimeSerializationMode.Local))),
                Hlaseni("I", "RIS|000", "Dávka " + nova.DavkaId + " byla přijata ke zpracování.")));
        }

        XElement StavDavky(XElement dotaz)
        {
            var id = Hodnota(dotaz, "DavkaIdZpracovani");
            var davka = Davky.FirstOrDefault(d => d.IdZpracovani == id);
            if (davka == null)
                return new XElement(Risre + "ZpravaRisre", new XElement(Risre + "DavkaOdpoved", Hlaseni("E", "RIS|402", "Dávka " + id + " neexistuje.")));
            return new XElement(Msg + "Inbox", new XElement(Msg + "SeznamZpravVypis",
                new XElement(Msg + "Zprava", new XElement(Msg + "ZpravaId", davka.ZpravaId))));
        }

        XElement ZpravaInboxu(XElement pozadavek)
        {
            var id = Hodnota(pozadavek, "ZpravaId");
            var davka = Davky.FirstOrDefault(d => d.ZpravaId == id);
            if (davka == null) throw new ChybaPozadavku("RIS|501", "Zpráva " + id + " neexistuje.");
            return new XElement(Risre + "ZpravaRisre", davka.Vysledek);
        }

        static XElement Hlaseni(string typ, string id, string text) =>
            new XElement(Risre + "ZpracovaniVysledek",
                new XElement(Risre + "TypMaximum", typ),
                new XElement(Risre + "Polozka", new XElement(Risre + "Typ", typ), new XElement(Risre + "ID", id), new XElement(Risre + "Text", text)));

        // The reply envelope; the prefix "risre" is the one 049 looks its reply elements up by.
        static string Odpoved(XElement obsah) =>
            new XDocument(new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Soap.NamespaceName),
                new XElement(Soap + "Body",
                    new XElement(Msg + "Envelope", new XAttribute(XNamespace.Xmlns + "msg", Msg.NamespaceName), new XAttribute(XNamespace.Xmlns + "risre", Risre.NamespaceName),
                        new XElement(Msg + "EnvelopeHeader"), new XElement(Msg + "EnvelopeBody", obsah), new XElement(Msg + "EnvelopeFooter"))))).ToString();
    }

    public static class Program
    {
        /// <summary>Serves http://127.0.0.1:PORT/ (default 58049) with one RisreService until the process is stopped.</summary>
        public static void Main(string[] args) => Spustit(args.Length > 0 ? int.Parse(args[0]) : 58049, new RisreService());

        public static void Spustit(int port, RisreService service)
        {
            var listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            Console.WriteLine("RISRE stand-in on http://127.0.0.1:" + port + "/");
            while (true)
            {
                var context = listener.GetContext();
                string request;
                using (var reader = new StreamReader(context.Request.InputStream, Encoding.UTF8)) request = reader.ReadToEnd();
                var sluzba = context.Request.Url.AbsolutePath.TrimEnd('/').Split('/').Last();
                byte[] answer;
                try
                {
                    lock (service) answer = Encoding.UTF8.GetBytes(service.Zpracuj(sluzba, request));
                    context.Response.StatusCode = 200;
                }
                catch (Exception ex)
                {
                    XNamespace soap = "http://schemas.xmlsoap.org/soap/envelope/";
                    answer = Encoding.UTF8.GetBytes(new XDocument(new XElement(soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", soap.NamespaceName),
                        new XElement(soap + "Body", new XElement(soap + "Fault",
                            new XElement("faultcode", "soap:Client"), new XElement("faultstring", ex.Message))))).ToString());
                    context.Response.StatusCode = 500;
                }
                context.Response.ContentType = "text/xml; charset=utf-8";
                context.Response.OutputStream.Write(answer, 0, answer.Length);
                context.Response.Close();
            }
        }
    }
}
