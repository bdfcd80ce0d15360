// Stand-in for the cadastre's WSDP SOAP services (outside servers): ctios 2.8 (owners by POSIdent), ciselnik 2.8
// (seznamUcelu, seznamZprav) and ciselnik 2.9 (stavWS), the operations the part calls. A SOAP 1.1 endpoint on
// 127.0.0.1 answering from wsdp-data.xml with the part's own proxy types; an unknown operation or a request
// without identifiers gets a SOAP fault. Paths: /ctios, /ciselnik28, /ciselnik29 (the clients' configuration
// points there). Start: mono WsdpStub.exe <port> [data file]
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Xml;
using System.Xml.Linq;
using System.Xml.Serialization;
using Ctios = Syvafen.Fenix.Cuzk.WSCzukCtiOS;
using Cis28 = Syvafen.Fenix.Cuzk.WSCzukCiselnik;
using Cis29 = Syvafen.Fenix.Cuzk.WSCuzkCiselnik29;

public class WsdpServer : IDisposable
{
    private readonly HttpListener _listener = new HttpListener();
    private readonly XElement _data;
    public List<string> Requests { get; } = new List<string>();

    public WsdpServer(int port, string dataFile)
    {
        _data = XElement.Load(dataFile);
        _listener.Prefixes.Add($"http://127.0.0.1:{port}/");
        _listener.Start();
        _listener.BeginGetContext(OnRequest, null);
    }

    public static void Main(string[] args)
    {
        string data = args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "wsdp-data.xml");
        using (new WsdpServer(int.Parse(args[0]), data))
        {
            Console.WriteLine($"WSDP stand-in on http://127.0.0.1:{args[0]}/ (ctios, ciselnik28, ciselnik29), Enter stops it");
            Console.ReadLine();
        }
    }

    private void OnRequest(IAsyncResult ar)
    {
        HttpListenerContext ctx;
        try { ctx = _listener.EndGetContext(ar); _listener.BeginGetContext(OnRequest, null); }
        catch (Exception) { return; }
        string action = (ctx.Request.Headers["SOAPAction"] ?? "").Trim('"');
        int status = 200;
        string body;
        try
        {
            XElement request = XDocument.Load(ctx.Request.InputStream).Descendants().First(e => e.Name.LocalName == "Body").Elements().FirstOrDefault();
            lock (Requests) Requests.Add(ctx.Request.Url.AbsolutePath + " " + action);
            body = Answer(ctx.Request.Url.AbsolutePath, action.Substring(action.LastIndexOf('/') + 1), request);
        }
        catch (Exception ex)
        {
            status = 500;
            body = "<s:Fault><faultcode>s:Client</faultcode><faultstring>" + SecurityElementEscape(ex.Message) + "</faultstring></s:Fault>";
        }
        byte[] bytes = Encoding.UTF8.GetBytes("<s:Envelope xmlns:s=\"http://schemas.xmlsoap.org/soap/envelope/\"><s:Body>" + body + "</s:Body></s:Envelope>");
        ctx.Response.StatusCode = status;
        ctx.Response.ContentType = "text/xml; charset=utf-8";
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
        ctx.Response.Close();
    }

    private string Answer(string path, string operation, XElement request)
    {
        // the answer's element takes the namespace the request's element came in (Mono's client sends none)
        string ns = request?.Name.NamespaceName ?? "";
        switch (path + " " + operation)
        {
            case "/ctios ctios":
                string[] idents = request?.Elements().Select(e => e.Value).ToArray() ?? new string[0];
                if (idents.Length == 0) throw new InvalidOperationException("Požadavek neobsahuje žádný POSIdent");
                return Xml(new Ctios.CtiOsResponseType { vysledek = new[] { Ok(new Ctios.ZpravaServeruType()) }, osList = idents.Select(Owner).ToArray() },
                           "CtiOsResponse", ns);
            case "/ciselnik28 seznamUcelu":
                return Xml(new Cis28.SeznamUceluResponseType
                {
                    vysledek = new[] { Ok(new Cis28.ZpravaServeruType()) },
                    ucel = _data.Elements("ucel").Select(u => new Cis28.UcelType { kod = (string)u.Attribute("kod"), nazev = (string)u.Attribute("nazev") }).ToArray()
                }, "SeznamUceluResponse", ns);
            case "/ciselnik28 seznamZprav":
                return Xml(new Cis28.SeznamZpravResponseType
                {
                    vysledek = _data.Elements("zprava").Select(z => new Cis28.ZpravaServeruType
                    {
                        kod = (string)z.Attribute("kod"), Value = z.Value,
                        uroven = (Cis28.ZpravaServeruTypeType)Enum.Parse(typeof(Cis28.ZpravaServeruTypeType), (string)z.Attribute("uroven"))
                    }).ToArray()
                }, "SeznamZpravResponse", ns);
            case "/ciselnik29 stavWS":
                return Xml(new Cis29.StavWSResponseType1
                {
                    vysledek = new[] { Ok(new Cis29.ZpravaServeruType()) },
                    stavSluzby = new Cis29.StavSluzbyType { prihlasovaciJmeno = "", verze = (string)_data.Attribute("verze"), zpracovano = DateTime.Now, zpracovanoSpecified = true }
                }, "StavWSResponse", ns);
        }
        throw new InvalidOperationException("Neznámá operace " + operation + " na " + path);
    }

    private Ctios.OSType Owner(string posIdent)
    {
        XElement o = _data.Elements("vlastnik").FirstOrDefault(v => (string)v.Attribute("posIdent") == posIdent);
        if (o == null)
            return new Ctios.OSType { pOSIdent = posIdent, Items = new object[] { Ctios.ChybaPOSIdentType.NEPLATNY_IDENTIFIKATOR } };
        var detail = new Ctios.OSDetailType
        {
            jmeno = (string)o.Attribute("jmeno"), prijmeni = (string)o.Attribute("prijmeni"), nazev = (string)o.Attribute("nazev"),
            rodneCislo = (string)o.Attribute("rodneCislo"), obec = (string)o.Attribute("obec"), ico = (string)o.Attribute("ico"),
            opsubType = (Ctios.TypVlastnikaType)Enum.Parse(typeof(Ctios.TypVlastnikaType), (string)o.Attribute("opsubType"))
        };
        return new Ctios.OSType { pOSIdent = posIdent, Items = new object[] { posIdent.Substring(1), detail } };
    }

    private static T Ok<T>(T message) where T : class
    {
        // the message types of the three services have the same shape
        typeof(T).GetProperty("kod").SetValue(message, "0");
        typeof(T).GetProperty("Value").SetValue(message, "Požadavek zpracován");
        return message;
    }

    private static string Xml(object value, string element, string ns)
    {
        var serializer = new XmlSerializer(value.GetType(), new XmlRootAttribute(element) { Namespace = ns });
        var text = new StringBuilder();
        using (var writer = XmlWriter.Create(text, new XmlWriterSettings { OmitXmlDeclaration = true }))
            serializer.Serialize(writer, value);
        return text.ToString();
    }

    private static string SecurityElementEscape(string text) => System.Security.SecurityElement.Escape(text);

    public void Dispose() => _listener.Close();
}
