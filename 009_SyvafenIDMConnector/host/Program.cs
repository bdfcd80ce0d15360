using System;
using System.ServiceModel;
using System.Threading;

namespace Syvafen.IDM.Connector.Host
{
    /// <summary>
    /// Self-host of the IDM web service (AuthService over basicHttp) on this machine.
    /// Usage: Syvafen.IDM.Connector.Host.exe [http://127.0.0.1:8733/IDM/AuthService]
    /// </summary>
    internal static class Program
    {
        private static void Main(string[] args)
        {
            Uri address = new Uri(args.Length > 0 ? args[0] : "http://127.0.0.1:8733/IDM/AuthService");
            using (ServiceHost host = new ServiceHost(typeof(AuthService), address))
            {
                // Exact host name: the listener takes only the address given, not all of this machine's.
                host.AddServiceEndpoint(typeof(IAuthService), new BasicHttpBinding { HostNameComparisonMode = HostNameComparisonMode.Exact }, "");
                host.Open();
                Console.WriteLine("IDM AuthService: {0} (Ctrl+C ukončí)", address);

                ManualResetEvent stop = new ManualResetEvent(false);
                Console.CancelKeyPress += (sender, e) => { e.Cancel = true; stop.Set(); };
                stop.WaitOne();
                host.Close();
            }
        }
    }
}
