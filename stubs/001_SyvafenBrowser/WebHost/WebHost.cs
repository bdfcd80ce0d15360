// Stand-in for the xsp4 web server (Debian's xsp4 4.2 fails to start under Mono 6.8 with a TypeLoadException in
// Mono.Security): hosts an ASP.NET application folder through System.Web.Hosting and answers HTTP requests with
// HttpListener.
// Usage: mono Syvafen.Browser.WebHost.exe <application folder> <http://127.0.0.1:port/>
using System;
using System.IO;
using System.Net;
using System.Web;
using System.Web.Hosting;

namespace Syvafen.Browser.WebHost
{
    public static class Program
    {
        public static void Main(string[] args)
        {
            string folder = Path.GetFullPath(args.Length > 0 ? args[0] : ".");
            string prefix = args.Length > 1 ? args[1] : "http://127.0.0.1:8090/";
            var gateway = (Gateway)ApplicationHost.CreateApplicationHost(typeof(Gateway), "/", folder);
            gateway.Start(prefix);
            Console.WriteLine("Serving " + folder + " at " + prefix);
            System.Threading.Thread.Sleep(System.Threading.Timeout.Infinite);
        }
    }

    /// <summary>Lives in the application's domain: listens and hands each request to ASP.NET.</summary>
    public class Gateway : MarshalByRefObject
    {
        private HttpListener _listener;

        public override object InitializeLifetimeService() { return null; }

        public void Start(string prefix)
        {
            _listener = new HttpListener();
            _listener.Prefixes.Add(prefix);
            _listener.Start();
            _listener.BeginGetContext(OnContext, null);
        }

        private void OnContext(IAsyncResult ar)
        {
            HttpListenerContext context = _listener.EndGetContext(ar);
            _listener.BeginGetContext(OnContext, null);
            HttpRuntime.ProcessRequest(new ListenerWorkerRequest(context));
        }
    }

    /// <summary>One request: the listener's request read in, the response written back.</summary>
    public class ListenerWorkerRequest : SimpleWorkerRequest
    {
        private readonly HttpListenerContext _context;
        private readonly byte[] _body;

        public ListenerWorkerRequest(HttpListenerContext context)
            : base(context.Request.Url.AbsolutePath.TrimStart('/'), context.Request.Url.Query.TrimStart('?'), TextWriter.Null)
        {
            _context = context;
            using (var ms = new MemoryStream())
            {
                context.Request.InputStream.CopyTo(ms);
                _body = ms.ToArray();
            }
        }

        // The whole path is the file path (SimpleWorkerRequest would cut it at the first slash into page and path info).
        public override string GetUriPath() { return Uri.UnescapeDataString(_context.Request.Url.AbsolutePath); }
        public override string GetFilePath() { return GetUriPath(); }
        public override string GetPathInfo() { return string.Empty; }
        public override string GetFilePathTranslated() { return Path.Combine(HttpRuntime.AppDomainAppPath, GetUriPath().TrimStart('/')); }
        public override string GetHttpVerbName() { return _context.Request.HttpMethod; }
        public override string GetRawUrl() { return _context.Request.RawUrl; }
        public override string GetRemoteAddress() { return _context.Request.RemoteEndPoint.Address.ToString(); }
        public override string GetLocalAddress() { return _context.Request.LocalEndPoint.Address.ToString(); }
        public override int GetLocalPort() { return _context.Request.LocalEndPoint.Port; }
        public override string GetKnownRequestHeader(int index) { return _context.Request.Headers[GetKnownRequestHeaderName(index)]; }
        public override string GetUnknownRequestHeader(string name) { return _context.Request.Headers[name]; }
        public override string[][] GetUnknownRequestHeaders()
        {
            var headers = new string[_context.Request.Headers.Count][];
            for (int i = 0; i < headers.Length; i++)
                headers[i] = new[] { _context.Request.Headers.GetKey(i), _context.Request.Headers.Get(i) };
            return headers;
        }
        public override byte[] GetPreloadedEntityBody() { return _body; }
        public override bool IsEntireEntityBodyIsPreloaded() { return true; }
        public override void SendStatus(int statusCode, string statusDescription) { _context.Response.StatusCode = statusCode; }
        public override void SendKnownResponseHeader(int index, string value) { SendUnknownResponseHeader(GetKnownResponseHeaderName(index), value); }
        public override void SendUnknownResponseHeader(string name, string value)
        {
            if (string.Equals(name, "Content-Length", StringComparison.OrdinalIgnoreCase)) return;
            if (string.Equals(name, "Set-Cookie", StringComparison.OrdinalIgnoreCase)) _context.Response.Headers.Add(name, value);
            else _context.Response.Headers[name] = value;
        }
        public override void SendResponseFromMemory(byte[] data, int length) { _context.Response.OutputStream.Write(data, 0, length); }
        public override void SendResponseFromFile(string filename, long offset, long length)
        {
            using (var file = File.OpenRead(filename))
            {
                var buffer = new byte[length];
                file.Seek(offset, SeekOrigin.Begin);
                _context.Response.OutputStream.Write(buffer, 0, file.Read(buffer, 0, buffer.Length));
            }
        }
        public override void SendResponseFromFile(IntPtr handle, long offset, long length) { }
        public override void FlushResponse(bool finalFlush) { _context.Response.OutputStream.Flush(); }
        public override void EndOfRequest() { _context.Response.Close(); }
    }
}
