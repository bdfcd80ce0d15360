// Stand-in for the CSUIS inbox web service (document/literal SOAP 1.1, operation "Inbox", one
// Envelope in and one Envelope back, namespace urn:cz:mfcr:iissp:schemas:Messaging:v1).
// Listens on 127.0.0.1 only. A message sent in the envelope body is kept in memory under a new
// id and answered with its processing state (StavZpracovani); an Inbox request lists the kept
// messages (Inbox/SeznamZpravVypis for SeznamZpravPozadavek: each a processing-state message,
// new until its state is read; only new ones when the request asks for status N) or returns the
// state of one of them (StavZpracovani for ZpravaPozadavek), or an error (Inbox/ZpravaChyba) for
// an unknown id.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Xml.Linq;

namespace CsuisInboxStub
{
    public class Zprava
    {
        public string Id;
        public string Nazev;
        public string Ico;
        public DateTime Vytvoreno;
        public bool Precteno;
    }

    public class InboxService
    {
        static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        static readonly XNamespace Msg = "urn:cz:mfcr:iissp:schemas:Messaging:v1";
        static readonly XNamespace Cus = "urn:cz:mfcr:iissp:schemas:Cus:v1";
        static readonly XNamespace Common = "urn:cz:mfcr:iissp:schemas:Common:v1";

        readonly List<Zprava> zpravy = new List<Zprava>();
        int posledniId;

        /// <summary>Answers one SOAP request body with the SOAP response.</summary>
        public string Zpracuj(string soapRequest)
        {
            var envelope = XDocument.Parse(soapRequest).Descendants(Msg + "Envelope").FirstOrDefault()
                ?? throw new InvalidDataException("The SOAP body holds no Envelope.");
            var body = envelope.Element(Msg + "EnvelopeBody");
            var item = body?.Elements().FirstOrDefault()
                ?? throw new InvalidDataException("The envelope has no body item.");

            XElement odpoved;
            if (item.Name == Msg + "Inbox")
            {
                odpoved = ZpracujInbox(item.Elements().FirstOrDefault());
            }
            else
            {
                var zprava = new Zprava
                {
                    Id = "CSUIS-" + (++posledniId).ToString("D6"),
                    Nazev = item.Name.LocalName,
                    Ico = item.Descendants().FirstOrDefault(e => e.Name.LocalName == "SubjektICO" || e.Name.LocalName == "IC")?.Value
                        ?? envelope.Element(Msg + "EnvelopeHeader")?.Descendants().FirstOrDefault(e => e.Parent.Name.LocalName == "Sender" && (e.Name.LocalName == "IC" || e.Name.LocalName == "SubjectId"))?.Value,
                    Vytvoreno = DateTime.Now,
                };
                lock (zpravy) zpravy.Add(zprava);
                odpoved = StavZpracovani(zprava);
            }

            var header = envelope.Element(Msg + "EnvelopeHeader");
            var reply = new XElement(Msg + "Envelope",
                header == null ? null : new XElement(header),
                new XElement(Msg + "EnvelopeBody", odpoved));
            return new XDocument(new XElement(Soap + "Envelope", new XElement(Soap + "Body", reply))).ToString(SaveOptions.DisableFormatting);
        }

        XElement ZpracujInbox(XElement pozadavek)
        {
            if (pozadavek?.Name == Msg + "ZpravaPozadavek")
            {
                var id = pozadavek.Element(Msg + "ZpravaId")?.Value;
                Zprava zprava;
                lock (zpravy) zprava = zpravy.FirstOrDefault(z => z.Id == id);
                if (zprava != null) zprava.Precteno = true;
                return zprava != null ? StavZpracovani(zprava) : Chyba("1", "Zpráva " + id + " neexistuje.");
            }
            if (pozadavek?.Name == Msg + "SeznamZpravPozadavek")
            {
                var ico = pozadavek.Element(Common + "IC")?.Value;
                var jenNove = pozadavek.Element(Msg + "ZpravaStatus")?.Value == "N";
                List<Zprava> vybrane;
                lock (zpravy) vybrane = zpravy.Where(z => (string.IsNullOrEmpty(ico) || z.Ico == ico) && !(jenNove && z.Precteno)).ToList();
                return new XElement(Msg + "Inbox", new XElement(Msg + "SeznamZpravVypis",
                    vybrane.Select(z => new XElement(Msg + "Zprava",
                        new XElement(Msg + "ZpravaId", z.Id),
                        z.Ico == null ? null : new XElement(Common + "IC", z.Ico),
                        new XElement(Msg + "ZpravaDatumVytvoreni", z.Vytvoreno.ToString("yyyy-MM-ddTHH:mm:ss")),
                        new XElement(Msg + "ZpravaDatumPublikace", z.Vytvoreno.ToString("yyyy-MM-ddTHH:mm:ss")),
                        new XElement(Msg + "ZpravaStatus", z.Precteno ? "P" : "N"),
                        new XElement(Common + "TypDatoveZpravy", "ADIS_002"),
                        new XElement(Msg + "ZpravaNazev", z.Nazev))),
                    new XElement(Msg + "PocetZprav", vybrane.Count)));
            }
            return Chyba("2", "Neznámý požadavek " + pozadavek?.Name.LocalName + ".");
        }

        static XElement StavZpracovani(Zprava zprava) =>
            new XElement(Cus + "StavZpracovani",
                new XElement(Cus + "RefIdPrenosu", zprava.Id),
                new XElement(Cus + "StavNazev", "Přijato"));

        static XElement Chyba(string id, string text) =>
            new XElement(Msg + "Inbox", new XElement(Msg + "ZpravaChyba", new XElement(Msg + "ChybaId", id), new XElement(Msg + "ChybaText", text)));
    }

    public static class Program
    {
        /// <summary>Serves http://127.0.0.1:PORT/ (default 58006) until the process is stopped.</summary>
        public static void Main(string[] args)
        {
            var port = args.Length > 0 ? int.Parse(args[0]) : 58006;
            var listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            Console.WriteLine("CSUIS inbox stand-in on http://127.0.0.1:" + port + "/");
            var service = new InboxService();
            while (true)
            {
                var context = listener.GetContext();
                string request;
                using (var reader = new StreamReader(context.Request.InputStream, Encoding.UTF8)) request = reader.ReadToEnd();
                byte[] answer;
                try
                {
                    answer = Encoding.UTF8.GetBytes(service.Zpracuj(request));
                    context.Response.StatusCode = 200;
                }
                catch (Exception ex)
                {
                    answer = Encoding.UTF8.GetBytes(new XDocument(new XElement(XName.Get("Envelope", "http://schemas.xmlsoap.org/soap/envelope/"),
                        new XElement(XName.Get("Body", "http://schemas.xmlsoap.org/soap/envelope/"),
                            new XElement(XName.Get("Fault", "http://schemas.xmlsoap.org/soap/envelope/"),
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
