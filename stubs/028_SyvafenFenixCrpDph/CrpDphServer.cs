// STAND-IN for the finance ministry's SOAP service rozhraniCRPDPH (VAT-payer reliability register),
// which can't be called from here. It answers getStatusNespolehlivyPlatce on http://127.0.0.1:<port>/
// from the payer records it holds (platci.xml, in the service's own format); a DIC it does not hold
// comes back as NENALEZEN. Start: CrpDphStub.exe <port> [data file]
using System;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;
using System.Xml.Linq;

namespace CrpDphStub
{
    public sealed class CrpDphServer : IDisposable
    {
        private static readonly XNamespace Soap = "http://schemas.xmlsoap.org/soap/envelope/";
        private static readonly XNamespace Crp = "http://adis.mfcr.cz/rozhraniCRPDPH/";
        private readonly HttpListener _listener = new HttpListener();
        private readonly XElement _platci;

        public CrpDphServer(int port, string dataFile)
        {
            _platci = XElement.Load(dataFile);
            Url = $"http://127.0.0.1:{port}/";
            _listener.Prefixes.Add(Url);
            _listener.Start();
            new Thread(Serve) { IsBackground = true }.Start();
        }

        public string Url { get; }

        public static void Main(string[] args)
        {
            string data = args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "platci.xml");
            using (var server = new CrpDphServer(int.Parse(args[0]), data))
            {
                Console.WriteLine("rozhraniCRPDPH stand-in on " + server.Url + " (Enter stops it)");
                Console.ReadLine();
            }
        }

        private void Serve()
        {
            while (_listener.IsListening)
            {
                HttpListenerContext context;
                try
                {
                    context = _listener.GetContext();
                }
                catch (Exception)
                {
                    return;
                }
                string answer;
                try
                {
                    XDocument request = XDocument.Load(context.Request.InputStream);
                    answer = Envelope(new XElement(Crp + "StatusNespolehlivyPlatceResponse",
                        new XElement(Crp + "status",
                            new XAttribute("odpovedGenerovana", DateTime.Today.ToString("yyyy-MM-dd")),
                            new XAttribute("statusCode", 0),
                            new XAttribute("statusText", "OK")),
                        request.Descendants(Crp + "dic").Select(dic => Platce(dic.Value))));
                }
                catch (Exception e)
                {
                    context.Response.StatusCode = 500;
                    answer = Envelope(new XElement(Soap + "Fault",
                        new XElement("faultcode", "soap:Client"),
                        new XElement("faultstring", e.Message)));
                }
                byte[] body = Encoding.UTF8.GetBytes(answer);
                context.Response.ContentType = "text/xml; charset=utf-8";
                context.Response.OutputStream.Write(body, 0, body.Length);
                context.Response.Close();
            }
        }

        private XElement Platce(string dic)
        {
            XElement held = _platci.Elements(Crp + "statusPlatceDPH").FirstOrDefault(p => (string)p.Attribute("dic") == dic);
            return held != null
                ? new XElement(held)
                : new XElement(Crp + "statusPlatceDPH", new XAttribute("dic", dic), new XAttribute("nespolehlivyPlatce", "NENALEZEN"));
        }

        private static string Envelope(XElement content)
        {
            return new XElement(Soap + "Envelope", new XAttribute(XNamespace.Xmlns + "soap", Soap.NamespaceName),
                new XElement(Soap + "Body", content)).ToString(SaveOptions.DisableFormatting);
        }

        public void Dispose()
        {
            _listener.Close();
        }
    }
}
