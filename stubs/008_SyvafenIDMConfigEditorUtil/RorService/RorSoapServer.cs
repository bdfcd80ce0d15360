// Local replacement for the ROR configuration web service (an outside SOAP service, document/literal, namespace
// http://tempuri.org/ror/) on 127.0.0.1 over HTTP. It keeps the organisations in an XML file (ROR.XML) and answers
// TestConnection, GetOrganizations, AddOrganization, SetOrganization, DelOrganization, GetLogo and SetLogo for the
// user name and password it was started with; other credentials get a SOAP fault.
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;
using System.Xml.Linq;

namespace RorService
{
    public class RorSoapServer : IDisposable
    {
        static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        static readonly XNamespace Ns = "http://tempuri.org/ror/";

        private readonly HttpListener _listener = new HttpListener();
        private readonly string _storeFile, _user, _password;
        private readonly object _lock = new object();

        public string Url { get; }

        public RorSoapServer(int port, string storeFile, string user, string password)
        {
            _storeFile = storeFile;
            _user = user;
            _password = password;
            Url = $"http://127.0.0.1:{port}/ROR.asmx";
            _listener.Prefixes.Add($"http://127.0.0.1:{port}/");
        }

        public void Start()
        {
            _listener.Start();
            new Thread(() =>
            {
                while (_listener.IsListening)
                {
                    HttpListenerContext context;
                    try { context = _listener.GetContext(); } catch (Exception) { return; }
                    try { Handle(context); }
                    catch (Exception ex) { Write(context.Response, 500, Fault("soap:Server", ex.Message)); }
                }
            }) { IsBackground = true }.Start();
        }

        private void Handle(HttpListenerContext context)
        {
            XElement request;
            using (var reader = new StreamReader(context.Request.InputStream, Encoding.UTF8))
                request = XDocument.Parse(reader.ReadToEnd()).Root.Element(Soap + "Body").Elements().First();
            if ((string)request.Element(Ns + "USER_NAME") != _user || (string)request.Element(Ns + "USER_PWD") != _password)
            {
                Write(context.Response, 500, Fault("soap:Client", "Neplatné přihlašovací údaje."));
                return;
            }
            XElement response;
            lock (_lock)
                response = Process(request.Name.LocalName, request);
            Write(context.Response, 200, new XDocument(new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Soap), new XElement(Soap + "Body", response))));
        }

        private XElement Process(string operation, XElement request)
        {
            XDocument store = File.Exists(_storeFile) ? XDocument.Load(_storeFile) : new XDocument(new XElement("Organizations"));
            var organizations = store.Root.Elements(Ns + "Organization").ToList();
            XElement Find(string id) => organizations.FirstOrDefault(o => (string)o.Element(Ns + "Id") == id);
            string id1 = (string)request.Element(Ns + "Id");
            switch (operation)
            {
                case "TestConnection":
                    return Response(operation, 0, "");
                case "GetOrganizations":
                    var ids = request.Element(Ns + "IdsArr")?.Elements(Ns + "Id").Select(e => e.Value).ToList();
                    var selected = organizations.Where(o => ids == null || ids.Count == 0 || ids.Contains((string)o.Element(Ns + "Id")));
                    return Response(operation, 0, "", new XElement(Ns + "OrganizationsArr", selected.Select(o => new XElement(o))));
                case "AddOrganization":
                    var added = new XElement(request.Element(Ns + "Organization"));
                    int newId = organizations.Select(o => int.TryParse((string)o.Element(Ns + "Id"), out int n) ? n : 0).DefaultIfEmpty(0).Max() + 1;
                    added.SetElementValue(Ns + "Id", newId);
                    added.SetElementValue(Ns + "CreateDate", DateTime.Now.ToString("yyyy-MM-dd"));
                    store.Root.Add(added);
                    store.Save(_storeFile);
                    return Response(operation, 0, "", new XElement(Ns + "OrganizationId", newId));
                case "SetOrganization":
                    var changed = new XElement(request.Element(Ns + "Organization"));
                    var existing = Find((string)changed.Element(Ns + "Id"));
                    if (existing == null)
                        return Response(operation, 1, "Organizace nebyla nalezena.");
                    existing.ReplaceWith(changed);
                    store.Save(_storeFile);
                    return Response(operation, 0, "");
                case "DelOrganization":
                    var deleted = Find(id1);
                    if (deleted == null)
                        return Response(operation, 1, "Organizace nebyla nalezena.");
                    deleted.Remove();
                    store.Save(_storeFile);
                    return Response(operation, 0, "");
                case "GetLogo":
                    var withLogo = Find(id1);
                    if (withLogo == null)
                        return Response(operation, 1, "Organizace nebyla nalezena.");
                    return Response(operation, 0, "", new XElement(Ns + "LogoImg", (string)withLogo.Element(Ns + "LogoImg") ?? ""));
                case "SetLogo":
                    var toLogo = Find(id1);
                    if (toLogo == null)
                        return Response(operation, 1, "Organizace nebyla nalezena.");
                    toLogo.SetElementValue(Ns + "LogoImg", (string)request.Element(Ns + "LogoImg"));
                    store.Save(_storeFile);
                    return Response(operation, 0, "");
                default:
                    throw new InvalidOperationException("Neznámá operace " + operation + ".");
            }
        }

        private static XElement Response(string operation, int code, string message, params object[] content)
        {
            return new XElement(Ns + (operation + "Response"),
                new XElement(Ns + "Result", new XElement(Ns + "ERROR_CODE", code), new XElement(Ns + "ERROR_MSG", message)), content);
        }

        private static XDocument Fault(string code, string text)
        {
            return new XDocument(new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Soap),
                new XElement(Soap + "Body", new XElement(Soap + "Fault", new XElement("faultcode", code), new XElement("faultstring", text), new XElement("detail")))));
        }

        private static void Write(HttpListenerResponse response, int status, XDocument body)
        {
            byte[] data = Encoding.UTF8.GetBytes(body.ToString(SaveOptions.DisableFormatting));
            response.StatusCode = status;
            response.ContentType = "text/xml; charset=utf-8";
            response.ContentLength64 = data.Length;
            response.OutputStream.Write(data, 0, data.Length);
            response.Close();
        }

        public void Dispose() => _listener.Close();
    }

    public static class Program
    {
        /// <summary>RorService.exe port ROR.XML user password</summary>
        public static void Main(string[] args)
        {
            using (var server = new RorSoapServer(int.Parse(args[0]), args[1], args[2], args[3]))
            {
                server.Start();
                Console.WriteLine("ROR service replacement at " + server.Url);
                Thread.Sleep(Timeout.Infinite);
            }
        }
    }
}
