// Stand-in for the ISZR gateway (the national registers' SOAP gateway), which cannot be reached here.
// It answers, on this machine, the IszrProbe service from the interface states in rozhrani.txt and the
// register of agendas (IszrRppVypisSeznamAgend, IszrRppVypisAgendu6) from the agendas in agendy.txt, and the
// base registers' reads of IszrStubRob.cs, IszrStubRos.cs and IszrStubRuian.cs.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Threading;
using System.Xml;
using System.Xml.Serialization;
using Syvafen.IDM.ISZR.IszrProbe;
using Agendy = Syvafen.IDM.ISZR.RppVypisSeznamAgend;
using Agendu6 = Syvafen.IDM.ISZR.RppVypisAgendu6;
using Rob = Syvafen.KZR.ISZR.RobCtiAifo;

namespace Syvafen.Stubs.Iszr
{
    public sealed partial class IszrStub : IDisposable
    {
        private const string SoapNs = "http://schemas.xmlsoap.org/soap/envelope/";
        private const string ProbeNs = "urn:cz:isvs:iszr:schemas:IszrProbe:v1";
        private readonly HttpListener listener = new HttpListener();
        private readonly string dataFile;
        private readonly string agendyFile;
        private Thread worker;

        // Further services of the base registers: each part of this class (IszrStubRob.cs, IszrStubRos.cs,
        // IszrStubRuian.cs, IszrStubOstatni.cs) adds its own in its Sluzby* method, by SOAPAction.
        private readonly Dictionary<string, Func<XmlElement, string>> sluzby = new Dictionary<string, Func<XmlElement, string>>();

        partial void SluzbyRob();
        partial void SluzbyRos();
        partial void SluzbyRuian();
        partial void SluzbyOstatni();

        public IszrStub(string prefix, string dataFile, string agendyFile = null)
        {
            this.dataFile = dataFile;
            this.agendyFile = agendyFile ?? Path.Combine(Path.GetDirectoryName(dataFile), "agendy.txt");
            listener.Prefixes.Add(prefix);
            SluzbyRob();
            SluzbyRos();
            SluzbyRuian();
            SluzbyOstatni();
        }

        /// <summary>Answers one service: its request element is the SOAPAction without "Iszr", in the action's namespace.</summary>
        private static string Odpoved<TZadost, TOdpoved>(XmlElement body, string action, Func<TZadost, TOdpoved> odpovez, string ns = null)
        {
            string element = action.Substring("Iszr".Length);
            return Envelope(odpovez(Read<TZadost>(body, element, ns ?? Ns(action))), element + "Response", ns ?? Ns(action));
        }

        /// <summary>The data lines of a file beside the data file (no empty lines, no # comments), split at ';'.</summary>
        private string[][] Radky(string soubor)
        {
            return File.ReadAllLines(Path.Combine(Path.GetDirectoryName(dataFile), soubor), Encoding.UTF8)
                .Where(l => l.Trim().Length > 0 && !l.StartsWith("#")).Select(l => l.Split(';')).ToArray();
        }

        public void Start()
        {
            listener.Start();
            worker = new Thread(Serve) { IsBackground = true };
            worker.Start();
        }

        public void Dispose()
        {
            listener.Close();
        }

        private void Serve()
        {
            while (listener.IsListening)
            {
                HttpListenerContext ctx;
                try { ctx = listener.GetContext(); }
                catch (Exception) { return; }
                try
                {
                    string action = (ctx.Request.Headers["SOAPAction"] ?? "").Trim('"');
                    XmlDocument request = new XmlDocument();
                    request.Load(ctx.Request.InputStream);
                    XmlElement body = (XmlElement)request.GetElementsByTagName("Body", SoapNs)[0];
                    string answer;
                    switch (action)
                    {
                        case "IszrProbe":
                            answer = Envelope(Answer(Read<IszrProbeType>(body, "IszrProbe", ProbeNs)), "IszrProbeResponse", ProbeNs);
                            break;
                        case "IszrRppVypisSeznamAgend":
                            answer = Envelope(SeznamAgend(Read<Agendy.RppVypisSeznamAgendType>(body, "RppVypisSeznamAgend", Ns(action))), "RppVypisSeznamAgendResponse", Ns(action));
                            break;
                        case "IszrRppVypisAgendu6":
                            answer = Envelope(Agenda6(Read<Agendu6.RppVypisAgendu6Type>(body, "RppVypisAgendu6", Ns(action))), "RppVypisAgendu6Response", Ns(action));
                            break;
                        case "IszrRobCtiAifo":
                            answer = Envelope(OsobaPodleAifo(Read<Rob.RobCtiAifoType>(body, "RobCtiAifo", Ns(action))), "RobCtiAifoResponse", Ns(action));
                            break;
                        case "IszrRosCtiSeznamIco2":
                            answer = Envelope(FirmyPodleIco(Read<Syvafen.KZR.ISZR.RosCtiSeznamIco2.RosCtiSeznamIco2Type>(body, "RosCtiSeznamIco2", Ns(action))), "RosCtiSeznamIco2Response", Ns(action));
                            break;
                        case "IszrRuianCtiPrvekAdresniMisto2":
                            answer = Envelope(AdresniMisto(Read<Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto2.RuianCtiPrvekAdresniMisto2Type>(body, "RuianCtiPrvekAdresniMisto2", Ns(action))), "RuianCtiPrvekAdresniMisto2Response", Ns(action));
                            break;
                        default:
                            if (!sluzby.TryGetValue(action, out Func<XmlElement, string> sluzba))
                                throw new NotSupportedException("Služba " + action + " není k dispozici.");
                            answer = sluzba(body);
                            break;
                    }
                    Write(ctx, 200, answer);
                }
                catch (Exception ex)
                {
                    Write(ctx, 500, "<s:Envelope xmlns:s=\"" + SoapNs + "\"><s:Body><s:Fault><faultcode>s:Server</faultcode><faultstring>"
                        + System.Security.SecurityElement.Escape(ex.Message) + "</faultstring></s:Fault></s:Body></s:Envelope>");
                }
            }
        }

        /// <summary>
        /// Builds the answer for the requested interfaces (all when SeznamRozhrani is empty).
        /// </summary>
        public IszrProbeResponseType Answer(IszrProbeType probe)
        {
            string wanted = probe.Zadost?.IszrProbeData?.SeznamRozhrani ?? "";
            string[] names = wanted.Split(new[] { ',', ';', ' ' }, StringSplitOptions.RemoveEmptyEntries);
            DateTime now = DateTime.Now;
            List<OdpovedRozhraniType> odpovedi = new List<OdpovedRozhraniType>();
            foreach (string line in File.ReadAllLines(dataFile, Encoding.UTF8))
            {
                if (line.Trim().Length == 0 || line.StartsWith("#")) continue;
                string[] f = line.Split(';');
                if (names.Length > 0 && !names.Contains(f[0], StringComparer.OrdinalIgnoreCase)) continue;
                VysledekProbeKodType kod = (VysledekProbeKodType)Enum.Parse(typeof(VysledekProbeKodType), f[1]);
                OdpovedRozhraniType o = new OdpovedRozhraniType
                {
                    NazevRozhrani = f[0],
                    ProbeStatus = new ProbeStatusType { VysledekProbeKodType = kod },
                    Odpoved = new OdpovedRozhraniTypeOdpoved { StatusDat = bool.Parse(f[2]), CasVydejeOdpovedi = now }
                };
                if (f.Length > 3 && f[3].Length > 0)
                    o.ProbeStatus.VysledekDetail = new[] { new StatusTypeVysledekDetail { VysledekSubKod = VysledekSubKodType.NENIKDISPOZICI, VysledekPopis = f[3] } };
                odpovedi.Add(o);
            }
            bool vseOk = odpovedi.All(o => o.ProbeStatus.VysledekProbeKodType == VysledekProbeKodType.OK);
            StatusType status = new StatusType { VysledekKod = vseOk ? VysledekKodType.OK : VysledekKodType.VAROVANI };
            if (!vseOk)
                status.VysledekDetail = odpovedi.Where(o => o.ProbeStatus.VysledekProbeKodType != VysledekProbeKodType.OK)
                    .Select(o => new StatusTypeVysledekDetail
                    {
                        VysledekSubKod = VysledekSubKodType.NENIKDISPOZICI,
                        VysledekPopis = o.NazevRozhrani + ": " + o.ProbeStatus.VysledekProbeKodType,
                        Puvodce = new SystemType { Item = SystemTypeRegistr.ISZR }
                    }).ToArray();
            return new IszrProbeResponseType
            {
                OdpovedInfo = new OdpovedInfoType
                {
                    CasOdpovedi = now,
                    Status = status,
                    AgendaZadostId = probe.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                },
                IszrOdpoved = new IszrProbeResponseTypeIszrOdpoved
                {
                    IszrProbeDataResponse = new IszrProbeDataResponseType { OdpovediRozhrani = odpovedi.ToArray() }
                }
            };
        }

        private static string Ns(string action)
        {
            return "urn:cz:isvs:iszr:schemas:" + action + ":v1";
        }

        private static T Read<T>(XmlElement body, string element, string ns)
        {
            XmlSerializer inSer = new XmlSerializer(typeof(T), new XmlRootAttribute(element) { Namespace = ns });
            // The request is read on its own, with the namespace declarations of the envelope it stood in,
            // so that values typed by a prefix declared there (xsi:type="xsd:long") keep their type.
            XmlElement zadost = (XmlElement)body.FirstChild.CloneNode(true);
            for (XmlNode predek = body; predek is XmlElement e; predek = predek.ParentNode)
                foreach (XmlAttribute a in e.Attributes)
                    if (a.NamespaceURI == "http://www.w3.org/2000/xmlns/" && !zadost.HasAttribute(a.Name))
                        zadost.Attributes.Append((XmlAttribute)a.Clone());
            return (T)inSer.Deserialize(new StringReader(zadost.OuterXml));
        }

        private static string Envelope<T>(T response, string element, string ns)
        {
            XmlSerializer outSer = new XmlSerializer(typeof(T), new XmlRootAttribute(element) { Namespace = ns });
            StringWriter body = new StringWriter();
            using (XmlWriter w = XmlWriter.Create(body, new XmlWriterSettings { OmitXmlDeclaration = true }))
                outSer.Serialize(w, response);
            return "<s:Envelope xmlns:s=\"" + SoapNs + "\"><s:Body>" + body + "</s:Body></s:Envelope>";
        }

        /// <summary>
        /// Agendas of agendy.txt: kód;název;platnost od;platnost do;činnosti (kód|název|popis oddělené čárkou).
        /// </summary>
        private IEnumerable<string[]> AgendyZDat()
        {
            return File.ReadAllLines(agendyFile, Encoding.UTF8).Where(l => l.Trim().Length > 0 && !l.StartsWith("#")).Select(l => l.Split(';'));
        }

        public Agendy.RppVypisSeznamAgendResponseType SeznamAgend(Agendy.RppVypisSeznamAgendType zadost)
        {
            return new Agendy.RppVypisSeznamAgendResponseType
            {
                OdpovedInfo = new Agendy.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = new Agendy.StatusType { VysledekKod = Agendy.VysledekKodType.OK },
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                },
                RppOdpoved = new Agendy.RppVypisSeznamAgendResponseTypeRppOdpoved
                {
                    RppVypisSeznamAgendDataResponse = new Agendy.RppVypisSeznamAgendDataResponseType
                    {
                        Agenda = AgendyZDat().Select(f => new Agendy.AgendaSeznamType
                        {
                            Kod = f[0],
                            Nazev = f[1],
                            DatumPlatnostiOd = DateTime.Parse(f[2]),
                            DatumPlatnostiDo = f[3].Length > 0 ? DateTime.Parse(f[3]) : DateTime.MinValue,
                            DatumPlatnostiDoSpecified = f[3].Length > 0
                        }).ToArray()
                    }
                }
            };
        }

        public Agendu6.RppVypisAgendu6ResponseType Agenda6(Agendu6.RppVypisAgendu6Type zadost)
        {
            string kod = zadost.Zadost?.RppVypisAgendu6Data?.KodAgendy;
            string[] agenda = AgendyZDat().FirstOrDefault(f => f[0] == kod);
            Agendu6.RppVypisAgendu6ResponseType odpoved = new Agendu6.RppVypisAgendu6ResponseType
            {
                OdpovedInfo = new Agendu6.OdpovedInfoType
                {
                    CasOdpovedi = DateTime.Now,
                    Status = new Agendu6.StatusType { VysledekKod = agenda == null ? Agendu6.VysledekKodType.CHYBA : Agendu6.VysledekKodType.OK },
                    AgendaZadostId = zadost.ZadostInfo?.AgendaZadostId,
                    IszrZadostId = Guid.NewGuid().ToString()
                }
            };
            if (agenda == null)
            {
                odpoved.OdpovedInfo.Status.VysledekDetail = new[] { new Agendu6.StatusTypeVysledekDetail { VysledekSubKod = Agendu6.VysledekSubKodType.NENALEZENO, VysledekPopis = "Agenda " + kod + " neexistuje." } };
                return odpoved;
            }
            odpoved.RppOdpoved = new Agendu6.RppVypisAgendu6ResponseTypeRppOdpoved
            {
                RppVypisAgendu6DataResponse = new Agendu6.RppVypisAgendu6DataResponseType
                {
                    KodAgendy = agenda[0],
                    SeznamCinnosti = agenda[4].Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries).Select(c => c.Split('|')).Select(c => new Agendu6.Cinnost6Type
                    {
                        Kod = c[0],
                        Nazev = c[1],
                        Popis = c.Length > 2 ? c[2] : null,
                        DatumVzniku = DateTime.Parse(agenda[2])
                    }).ToArray()
                }
            };
            return odpoved;
        }

        private static void Write(HttpListenerContext ctx, int status, string text)
        {
            byte[] bytes = Encoding.UTF8.GetBytes(text);
            ctx.Response.StatusCode = status;
            ctx.Response.ContentType = "text/xml; charset=utf-8";
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
            ctx.Response.Close();
        }

        private static void Main(string[] args)
        {
            string prefix = args.Length > 0 ? args[0] : "http://127.0.0.1:8099/";
            string data = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rozhrani.txt");
            using (IszrStub stub = new IszrStub(prefix, data))
            {
                stub.Start();
                Console.WriteLine("ISZR (náhrada): {0}", prefix);
                Thread.Sleep(Timeout.Infinite);
            }
        }
    }
}
