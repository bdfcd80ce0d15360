using System;
using System.IO;
using Syvafen.Stubs.Iszr;

namespace Syvafen.KZR.Tests
{
    internal static class IszrNahrada
    {
        /// <summary>The ISZR stand-in started on a random port of 127.0.0.1, holding the given data files (name, content).</summary>
        internal static IszrStub Spustit(out string url, params (string Soubor, string Obsah)[] data)
        {
            string dir = Path.Combine(Path.GetTempPath(), "iszr-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(dir);
            foreach ((string soubor, string obsah) in data)
                File.WriteAllText(Path.Combine(dir, soubor), obsah);
            url = "http://127.0.0.1:" + (20000 + new Random().Next(8000)) + "/";
            IszrStub stub = new IszrStub(url, Path.Combine(dir, "rozhrani.txt"));
            stub.Start();
            return stub;
        }
    }
}
