// Stand-in for the records-service (spisová služba) web service that the proxy
// Syvafen.Fenix.SSL.Ezop.wsEzop.EzopConnector calls: SOAP 1.1, document/literal, wrapped.
// Serves EzopLogon, EzopLogout, EzopCtiEKdleID2 and EzopGetSpisy on 127.0.0.1 over the users,
// files and evidence cards of a data file (ezop-data.xml). Logon checks the login, password and
// agenda and opens a session; the other operations need an open session. The reply objects are
// the proxy's own data classes, written with XmlSerializer.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Xml.Linq;
using System.Xml.Serialization;
using Syvafen.Fenix.SSL.Ezop.wsEzop;

namespace EzopStub
{
    public class EzopService
    {
        static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        readonly XElement data;
        readonly Dictionary<Guid, string> sessions = new Dictionary<Guid, string>();

        public EzopService(string dataFile) { data = XElement.Load(dataFile); }

        public string Zpracuj(string soapRequest)
        {
            var op = XDocument.Parse(soapRequest).Root.Element(Soap + "Body").Elements().First();
            XNamespace ns = op.Name.Namespace;
            string Param(string name) => op.Element(ns + name)?.Value ?? "";
            var reply = new XElement(ns + (op.Name.LocalName + "Response"));
            cResult result;
            switch (op.Name.LocalName)
            {
                case "EzopLogon":
                    var user = data.Elements("uzivatel").FirstOrDefault(u => (string)u.Attribute("login") == Param("uzivatel")
                        && (string)u.Attribute("heslo") == Param("heslo") && (string)u.Attribute("agenda") == Param("agenda"));
                    if (user == null)
                    {
                        result = Vysledek(2, "Špatný login.");
                        break;
                    }
                    var session = new CEzopSession { fUzivatel = Param("uzivatel"), agenda = Param("agenda"), utvar = Param("utvar"), uid = Guid.NewGuid() };
                    lock (sessions) sessions[session.uid] = session.fUzivatel;
                    result = Vysledek(0, "OK");
                    reply.Add(Zapis(result, ns + "EzopLogonResult"), Zapis(session, ns + "Session"));
                    return Obal(reply);
                case "EzopLogout":
                    lock (sessions) result = sessions.Remove(Uid(op, ns, "Session")) ? Vysledek(0, "OK") : Neopravneno();
                    break;
                case "EzopCtiEKdleID2":
                    if (!Prihlasen(Uid(op, ns, "Session"))) { result = Neopravneno(); break; }
                    var karta = data.Descendants("karta").FirstOrDefault(k => (string)k.Attribute("id") == Param("id"));
                    if (karta == null) { result = Vysledek(4, "Dokument " + Param("id") + " neexistuje."); break; }
                    result = Vysledek(0, "OK");
                    reply.Add(Zapis(result, ns + "EzopCtiEKdleID2Result"), Zapis(Karta(karta), ns + "ek"));
                    return Obal(reply);
                case "EzopGetSpisy":
                    if (!Prihlasen(Uid(op, ns, "SessionX"))) { result = Neopravneno(); break; }
                    var spisy = data.Elements("spis")
                        .Where(s => Param("odbor") == "" || (string)s.Attribute("odbor") == Param("odbor"))
                        .Where(s => Param("Pracovnik") == "" || (string)s.Attribute("pracovnik") == Param("Pracovnik"))
                        .Select(s => new cSpis
                        {
                            ID = (int)s.Attribute("id"), CisloEvidencni = (string)s.Attribute("cisloEvidencni"),
                            CisloJednaci = (string)s.Attribute("cisloJednaci"), DatumZalozeni = (string)s.Attribute("datumZalozeni"),
                            Vec = (string)s.Attribute("vec"), JeStorno = (bool?)s.Attribute("storno") ?? false,
                        }).ToArray();
                    result = Vysledek(0, "OK");
                    reply.Add(Zapis(result, ns + "EzopGetSpisyResult"), Zapis(spisy, ns + "Spisy"));
                    return Obal(reply);
                default:
                    throw new InvalidDataException("Operation " + op.Name.LocalName + " is not served by this stand-in.");
            }
            reply.Add(Zapis(result, ns + (op.Name.LocalName + "Result")));
            return Obal(reply);
        }

        static cEvidKarta Karta(XElement k)
        {
            string A(string n) => (string)k.Attribute(n);
            return new cEvidKarta
            {
                ID = (int)k.Attribute("id"), CisloEvidencni = A("cisloEvidencni"), CisloJednaci = A("cisloJednaci"),
                DatumZalozeni = A("datumZalozeni"), Vec = A("vec"), idSpis = (int)k.Parent.Attribute("id"),
                odesilatelJmeno = A("odesilatelJmeno"), odesilatelPrijmeni = A("odesilatelPrijmeni"),
                odesilatelNazev = A("odesilatelNazev"), odesilatelIc = A("odesilatelIc"), odesilatelObec = A("odesilatelObec"),
            };
        }

        static Guid Uid(XElement op, XNamespace ns, string name)
        {
            // The session's own elements are in the namespace of its type, not of the operation.
            var uid = op.Element(ns + name)?.Elements().FirstOrDefault(e => e.Name.LocalName == "uid")?.Value;
            return Guid.TryParse(uid, out var g) ? g : Guid.Empty;
        }

        bool Prihlasen(Guid uid) { lock (sessions) return sessions.ContainsKey(uid); }

        static cResult Vysledek(int id, string popis) => new cResult { ResultID = id, Description = popis };

        static cResult Neopravneno() => Vysledek(3, "Neplatná session.");

        static XElement Zapis(object value, XName element)
        {
            var doc = new XDocument();
            using (var writer = doc.CreateWriter())
                new XmlSerializer(value.GetType(), new XmlRootAttribute(element.LocalName) { Namespace = element.NamespaceName }).Serialize(writer, value);
            return doc.Root;
        }

        static string Obal(XElement reply) =>
            new XDocument(new XElement(Soap + "Envelope", new XElement(Soap + "Body", reply))).ToString(SaveOptions.DisableFormatting);
    }

    public static class Program
    {
        /// <summary>Serves http://127.0.0.1:PORT/ezopconnector.asmx (default 58029) until stopped.</summary>
        public static void Main(string[] args)
        {
            var port = args.Length > 0 ? int.Parse(args[0]) : 58029;
            var dataFile = args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ezop-data.xml");
            var service = new EzopService(dataFile);
            var listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            Console.WriteLine("Records-service stand-in on http://127.0.0.1:" + port + "/ezopconnector.asmx");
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
                    XNamespace soap = "http://schemas.xmlsoap.org/soap/envelope/";
                    answer = Encoding.UTF8.GetBytes(new XElement(soap + "Envelope", new XElement(soap + "Body",
                        new XElement(soap + "Fault", new XElement("faultcode", "soap:Client"), new XElement("faultstring", ex.Message)))).ToString());
                    context.Response.StatusCode = 500;
                }
                context.Response.ContentType = "text/xml; charset=utf-8";
                context.Response.OutputStream.Write(answer, 0, answer.Length);
                context.Response.Close();
            }
        }
    }
}
