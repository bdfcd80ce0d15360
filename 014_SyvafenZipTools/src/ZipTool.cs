using System;
using System.Collections.Generic;
using System.IO;
using System.IO.Compression;

namespace Syvafen.ZipTools
{
    public class ZipTool
    {
        public static FileInfo ZIPDecompress(FileInfo soubor)
        {
            FileInfo vystup;
            string adresar = (Environment.GetEnvironmentVariable("temp") ?? Path.GetTempPath()) + "\\KZR";

            // Strips the extension: "data.zip" becomes "data".
            string nazev = soubor.Name.Remove(soubor.Name.Length - soubor.Extension.Length);
            vystup = new FileInfo(adresar + "\\" + nazev);
            if (File.Exists(vystup.FullName))
                File.Delete(vystup.FullName);

            // ExtractToDirectory throws if any entry's file already exists, so the earlier delete
            // only helps for the expected name; failures are reported to the caller as an
            // IOException.
            try{ZipFile.ExtractToDirectory(soubor.FullName, adresar);}
            catch(Exception ex){throw new IOException("Extraction of " + soubor.FullName + " to " + adresar + " failed.", ex);}

            return vystup;
        }
    }
}
