// Host of the KZR WCF service (039 IFactory/KZRService): what IIS did with KZRService.svc and basicHttpBinding,
// here a ServiceHost on this machine.
//   mono KZRServiceHost.exe [http://127.0.0.1:8734/KZR/KZRService]
using System;
using System.ServiceModel;
using System.Threading;
using Syvafen.KZR.Connector;

namespace KZRServiceHost
{
    internal static class Program
    {
        private static void Main(string[] args)
        {
            Uri address = new Uri(args.Length > 0 ? args[0] : "http://127.0.0.1:8734/KZR/KZRService");
            // KZRService is internal to the service library; a .svc file names it the same way, by its full name.
            Type service = typeof(IFactory).Assembly.GetType("Syvafen.KZR.Connector.KZRService", true);
            using (ServiceHost host = new ServiceHost(service, address))
            {
                // Exact host name: the listener takes only the address given, not all of this machine's.
                host.AddServiceEndpoint(typeof(IFactory), new BasicHttpBinding { MaxReceivedMessageSize = int.MaxValue, HostNameComparisonMode = HostNameComparisonMode.Exact }, "");
                host.Open();
                Console.WriteLine("KZR KZRService: {0} (Ctrl+C ukončí)", address);

                ManualResetEvent stop = new ManualResetEvent(false);
                Console.CancelKeyPress += (sender, e) => { e.Cancel = true; stop.Set(); };
                stop.WaitOne();
                host.Close();
            }
        }
    }
}
