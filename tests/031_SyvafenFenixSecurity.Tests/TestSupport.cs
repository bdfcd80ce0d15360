using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using System.Text;
using System.Threading.Tasks;
using Syvafen.Fenix.Security;
using Xunit;

// Connection and the audit log switch are process-wide statics: the tests run one after another.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Syvafen.Fenix.Security.Tests
{
    internal static class TestSupport
    {
        /// <summary>
        /// Points the library at a database that only exists as a connection string and keeps the
        /// audit log quiet, so failures show the operation's own error.
        /// </summary>
        internal static void UseDatabase()
        {
            new Connection().SetDbConnection("SQL", "dbserver", "fenix", "fenix_app", "secret", "TST");
            UdalostFenixList.DisableLogging();
        }

        internal static void SetField(object target, string name, object value)
        {
            Type type = target.GetType();
            FieldInfo field = null;
            while (field == null && type != null)
            {
                field = type.GetField(name, BindingFlags.Instance | BindingFlags.NonPublic);
                type = type.BaseType;
            }
            field.SetValue(target, value);
        }

        internal static object Call(object target, string name, params object[] args)
        {
            try
            {
                return target.GetType().GetMethod(name, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(target, args);
            }
            catch (TargetInvocationException ex)
            {
                throw ex.InnerException;
            }
        }
    }

    /// <summary>
    /// One-message SMTP server on localhost; Message holds the DATA part as received.
    /// </summary>
    internal sealed class SmtpCatcher : IDisposable
    {
        private readonly TcpListener _listener;
        private readonly Task<string> _session;

        internal SmtpCatcher()
        {
            // sau_mail.smtp_port is a SmallInt: the port must stay below 32768
            for (int port = new Random().Next(20000, 30000); _listener == null; port++)
            {
                try
                {
                    _listener = new TcpListener(IPAddress.Loopback, port);
                    _listener.Start();
                }
                catch (SocketException)
                {
                    _listener = null;
                }
            }
            _session = Task.Run(Serve);
        }

        internal int Port => ((IPEndPoint)_listener.LocalEndpoint).Port;

        internal string Message => _session.Wait(10000) ? _session.Result : null;

        private string Serve()
        {
            using (TcpClient client = _listener.AcceptTcpClient())
            using (NetworkStream stream = client.GetStream())
            using (StreamReader reader = new StreamReader(stream, Encoding.ASCII))
            using (StreamWriter writer = new StreamWriter(stream, Encoding.ASCII) { AutoFlush = true, NewLine = "\r\n" })
            {
                StringBuilder data = new StringBuilder();
                writer.WriteLine("220 localhost");
                string line;
                while ((line = reader.ReadLine()) != null)
                {
                    string command = line.ToUpperInvariant();
                    if (command.StartsWith("DATA"))
                    {
                        writer.WriteLine("354 go on");
                        while ((line = reader.ReadLine()) != null && line != ".")
                            data.Append(line).Append("\r\n");
                        writer.WriteLine("250 queued");
                    }
                    else if (command.StartsWith("QUIT"))
                    {
                        writer.WriteLine("221 bye");
                        break;
                    }
                    else
                    {
                        writer.WriteLine("250 ok");
                    }
                }
                return data.ToString();
            }
        }

        public void Dispose() => _listener.Stop();
    }
}
