// Written from its callers in 011's Zpracovani.cs and 007's frmRuianPlneni (the class is declared nowhere in the first commit; its
// namespace is 051's). Reads the RUIAN exchange-format (VFR) files of the municipalities and logs what each holds.
using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Xml;
using Syvafen.Core;

namespace Syvafen.KZR.ISZR.VFR
{
    public class Konverze
    {
        private readonly FileInfo _log;

        public delegate void NotifyDetailni(int poradi, int celkem, string napis);
        public event NotifyDetailni NotifyDetailniEvent;

        /// <summary>Bez souboru logu: zapisy jdou do trasovaciho logu aplikace.</summary>
        public Konverze()
        {
        }

        public Konverze(FileInfo log)
        {
            _log = log;
        }

        /// <summary>Nejnovejsi soubor uplneho stavu statu (yyyyMMdd_ST_UKS*.xml.zip / .xml.gz), nebo null.</summary>
        public FileInfo DejSouborStatu(DirectoryInfo adresar)
        {
            return DejSoubory(adresar).Where(JeSouborStatu).LastOrDefault();
        }

        /// <summary>Soubory VFR (yyyyMMdd_*.xml.zip / .xml.gz) v adresari, serazene podle nazvu, tedy podle data.</summary>
        public FileInfo[] DejSouboryObci(DirectoryInfo adresar)
        {
            return DejSoubory(adresar).Where(f => !JeSouborStatu(f)).ToArray();
        }

        private static bool JeSouborStatu(FileInfo soubor)
        {
            return soubor.Name.IndexOf("_ST_UKS", StringComparison.OrdinalIgnoreCase) >= 0;
        }

        private static FileInfo[] DejSoubory(DirectoryInfo adresar)
        {
            return adresar.GetFiles("*.xml.*")
                .Where(f => f.Name.EndsWith(".xml.zip", StringComparison.OrdinalIgnoreCase) || f.Name.EndsWith(".xml.gz", StringComparison.OrdinalIgnoreCase))
                .OrderBy(f => f.Name, StringComparer.Ordinal).ToArray();
        }

        /// <summary>Precte soubor VFR, spocita prvky jeho bloku Data a zapise je do logu.</summary>
        public void ZpracujSoubor(FileInfo soubor, bool aktualizace, bool zapsatLog)
        {
            var pocty = new SortedDictionary<string, int>();
            using (var stream = Otevri(soubor, out IDisposable archiv))
            using (archiv)
            using (var reader = XmlReader.Create(stream))
            {
                // The features are the grand-children of vf:Data (vf:Obce/vf:Obec, vf:AdresniMista/vf:AdresniMisto ...).
                int hloubkaData = -1, skupina = 0;
                while (reader.Read())
                {
                    if (reader.NodeType != XmlNodeType.Element) continue;
                    if (reader.LocalName == "Data" && hloubkaData < 0) hloubkaData = reader.Depth;
                    else if (hloubkaData >= 0 && reader.Depth == hloubkaData + 1)
                        NotifyDetailniEvent?.Invoke(++skupina, skupina, soubor.Name + ": " + reader.LocalName);
                    else if (hloubkaData >= 0 && reader.Depth == hloubkaData + 2)
                    {
                        pocty.TryGetValue(reader.LocalName, out int n);
                        pocty[reader.LocalName] = n + 1;
                    }
                }
            }
            if (zapsatLog)
                ZapisLogRUIAN($"{soubor.Name} ({(aktualizace ? "aktualizace" : "plneni")}): "
                    + string.Join(", ", pocty.Select(p => p.Key + " " + p.Value)));
        }

        public void ZapisLogRUIAN(string text)
        {
            if (_log == null)
            {
                new TraceLog().TraceAction(text, "Konverze.ZapisLogRUIAN");
                return;
            }
            File.AppendAllText(_log.FullName, DateTime.Now.ToString("HH:mm:ss") + " " + text + Environment.NewLine);
        }

        private static Stream Otevri(FileInfo soubor, out IDisposable archiv)
        {
            archiv = null;
            if (soubor.Name.EndsWith(".gz", StringComparison.OrdinalIgnoreCase))
                return new GZipStream(soubor.OpenRead(), CompressionMode.Decompress);
            var zip = ZipFile.OpenRead(soubor.FullName);
            archiv = zip;
            return zip.Entries.First().Open();
        }
    }
}
