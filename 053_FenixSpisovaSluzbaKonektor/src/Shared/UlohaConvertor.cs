/*
 * Maps a task type to the full path of its icon file. The path is built relative to the working
 * directory: the code goes up two folder levels, then into a fixed resources folder under that
 * root. If the root can't be determined, it writes a message to the console and returns null.
 * Several task types share one icon file, and an unlisted value throws.
 */
using System;

using ASOL.FenixAvaConnector.Contracts.FenixEnums;

namespace Fenix.SpisovaSluzba.Konektor.Shared
{
    public static class UlohaConvertor
    {      
        public static string GetUlohaIconPath(EnUloha uloha)
        {
            string projectDirectory;
            try
            {
                // Získáme cestu k adresáři, kde je aplikace spuštěna
                var currentDirectory = System.IO.Directory.GetCurrentDirectory();

                // Odebereme umístění aplikace, protože nás zajímá kořen projektu
                projectDirectory = System.IO.Path.GetDirectoryName(currentDirectory);
                // For example, the working directory C:\w\app\bin becomes C:\w\app and then C:\w.
                // At a drive root, GetDirectoryName returns null, and the second call then also
                // yields null.
                projectDirectory = System.IO.Path.GetDirectoryName(projectDirectory);

                if (projectDirectory == null)
                {
                    System.Console.WriteLine("Nelze určit cestu k projektu – chybí adresářová struktura.");

                    return null;
                }
            }
            catch (Exception ex)
            {
                System.Console.WriteLine("Chyba při určování cesty k projektu: " + ex.Message);

                return null;
            }

            // The folder name is relative and uses a Windows separator. Path.Combine joins it
            // between the computed root and the icon file name.
            string ulohaIco = "Syvafen.Fenix.SpisovaSluzba.Konektor\\Resources";

            // Majetek and DrobnyMajetek both map to maj.ico, and Material and MaterialZasoby both
            // map to mat.ico. Any other value, including the default 0, throws.
            return uloha switch
            {
                EnUloha.KnihaDoslychFaktur => System.IO.Path.Combine(projectDirectory, ulohaIco, "kdf.ico"),
                EnUloha.KnihaDoslychDokladu => System.IO.Path.Combine(projectDirectory, ulohaIco, "kdd.ico"),
                EnUloha.Objednavky => System.IO.Path.Combine(projectDirectory, ulohaIco, "obj.ico"),
                EnUloha.Pohledavky => System.IO.Path.Combine(projectDirectory, ulohaIco, "poh.ico"),
                EnUloha.Banka => System.IO.Path.Combine(projectDirectory, ulohaIco, "ban.ico"),
                EnUloha.Majetek => System.IO.Path.Combine(projectDirectory, ulohaIco, "maj.ico"),
                EnUloha.DrobnyMajetek => System.IO.Path.Combine(projectDirectory, ulohaIco, "maj.ico"),
                EnUloha.Material => System.IO.Path.Combine(projectDirectory, ulohaIco, "mat.ico"),
                EnUloha.Pokladna => System.IO.Path.Combine(projectDirectory, ulohaIco, "pok.ico"),
                EnUloha.Rozpocet => System.IO.Path.Combine(projectDirectory, ulohaIco, "roz.ico"),
                EnUloha.Schvalovani => System.IO.Path.Combine(projectDirectory, ulohaIco, "sch.ico"),
                EnUloha.Sklad => System.IO.Path.Combine(projectDirectory, ulohaIco, "skl.ico"),
                EnUloha.Ucetnictvi => System.IO.Path.Combine(projectDirectory, ulohaIco, "uca.ico"),
                EnUloha.MaterialZasoby => System.IO.Path.Combine(projectDirectory, ulohaIco, "mat.ico"),
                EnUloha.Vykazy => System.IO.Path.Combine(projectDirectory, ulohaIco, "vyk.ico"),
                EnUloha.Jine => System.IO.Path.Combine(projectDirectory, ulohaIco, "jin.ico"),
                _ => throw new Exception("Nepodporovaná úloha"),
            };
        }
    }
}
