/*
 * Turns ISZR request and response objects into text and, when the application configuration
 * enables ISZR message logging, writes each one to its own XML file. UlozLog picks the configured
 * directory or the "temp" environment variable and checks write access with a probe file. It then
 * purges old logs through OdstranStareLogy and writes every non-null argument under one shared
 * tick timestamp plus a per-item index. Strings are written as they are, IIszrService objects
 * contribute their LastErrResponseString, and anything else is XML-serialized; GetXML makes the
 * same three-way choice but returns the text. Errors during purge and writing are traced, not
 * rethrown.
 */
using Syvafen.Core.Data;
using System;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Text;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

namespace Syvafen.IDM.ISZR
{
    public static class Common
    {
        /// <summary>
        /// Together with maskaLogu this forms both the written file names and the purge search
        /// pattern "ISZR_Log_*.xml", so changing either value also changes which files
        /// OdstranStareLogy deletes.
        /// </summary>
        const string priponaLogu = ".xml";
        const string maskaLogu = "ISZR_Log_";

        /// <summary>
        /// A non-seekable stream gives an empty string. For a seekable stream the buffer is sized
        /// from Length and the bytes are decoded as UTF-8.
        /// </summary>
        public static string GetResponseString(WebResponse response)
        {
            string s = string.Empty;
            Stream responseStream = response.GetResponseStream();
            if (responseStream.CanSeek)
            {
                Byte[] buffer = new Byte[(int)responseStream.Length];
                responseStream.Read(buffer, 0, (int)responseStream.Length);
                s = Encoding.UTF8.GetString(buffer);
            }
            return s;
        }

        /// <summary>
        /// Null arguments are skipped and do not advance the index, so UlozLog(request, null,
        /// response) writes the request as index 1 and the response as index 2.
        /// </summary>
        public static void UlozLog(params object[] seznamObjektu)
        {
            ApplicationConfig ac = new Core.Data.ApplicationConfig();
            if (ac.LogovatZpravyISZR)
            {
                string adresar;
                if (!string.IsNullOrWhiteSpace(ac.AdresarLogovaniISZR))
                {
                    adresar = ac.AdresarLogovaniISZR;
                }
                else
                {
                    // Used only when no logging directory is configured or the setting is blank.
                    adresar = Environment.GetEnvironmentVariable("temp");
                }
                DirectoryInfo di = new DirectoryInfo(adresar);
                // A missing directory ends the call with a warning, before any purge or write.
                if (!di.Exists)
                {
                    Trace.TraceWarning("Adresář {0} nebyl nalezen. Nelze uložit komunikační logy.", di.FullName);
                    return;
                }
                //Zkusit, jestli máme práva na účet, pod kterým běží aplikace
                bool maPrava = false;
                try
                {
                    // Buffer size 1 and DeleteOnClose make the probe file vanish when it is
                    // disposed. Any exception here is taken to mean no write access.
                    using (File.Create(Path.Combine(adresar, "AccessCheck.txt"), 1, FileOptions.DeleteOnClose)) { }
                    maPrava = true;
                }
                catch
                {
                    Trace.TraceWarning("Nejsou dostatečná přístupová práva k adresáři {0}. Nelze uložit komunikační logy.", di.FullName);
                }

                if (maPrava)
                {
                    try
                    {
                        // The arguments are directory, prefix, timestamp, index and extension. For
                        // example, directory "logs", timestamp 1000 and index 2 give
                        // "logs\ISZR_Log_1000_2.xml".
                        string soubor = "{0}\\{1}{2}_{3}{4}";
                        // One timestamp is shared by every item of a call, so a call's files sort
                        // together and the index tells them apart.
                        long timestamp = DateTime.Now.Ticks;
                        int index = 0;
                        // Old logs are purged once per call, before this call's files are written,
                        // so the new files are never candidates.
                        OdstranStareLogy(adresar);
                        foreach (object item in seznamObjektu)
                        {
                            if (item != null)
                            {
                                index++;
                                StreamWriter sw = null;
                                bool opakovat = false;
                                do
                                {
                                    opakovat = false;
                                    try
                                    {
                                        // If opening the file throws while a file of that name
                                        // already exists, the timestamp is bumped by one tick and
                                        // the open is tried again. Any other failure goes to the
                                        // outer catch.
                                        sw = new StreamWriter(string.Format(soubor, adresar, maskaLogu, timestamp, index, priponaLogu));
                                    }
                                    catch (Exception)
                                    {
                                        if (!File.Exists(string.Format(soubor, adresar, maskaLogu, timestamp, index, priponaLogu)))
                                        {
                                            throw;
                                        }
                                        opakovat = true;
                                        // The bumped timestamp is kept for the later items of the
                                        // same call, so after a clash on index 1, index 2 also
                                        // uses the bumped value.
                                        timestamp++;
                                    }
                                } while (opakovat);
                                // The type tests run in this order, so a string never reaches
                                // XmlSerializer.
                                if (item is string)
                                {
                                    sw.Write((string)item);
                                }
                                else if (item is IIszrService)
                                {
                                    sw.Write(((IIszrService)item).LastErrResponseString);
                                }
                                else
                                {
                                    // Serializes by the runtime type, so a derived object is
                                    // written with all of its own members.
                                    XmlSerializer serializer = new XmlSerializer(item.GetType());
                                    serializer.Serialize(sw, item);
                                }
                                sw.Flush();
                                sw.Close();
                            }
                        }
                    }
                    catch (Exception ex)
                    {
                        // An exception stops the remaining items of this call; the files already
                        // written stay on disk.
                        Trace.TraceError("Při pokusu o zápis komunikačních logů ISZR do adresáře {0} došlo k chybě.", adresar);
                        Trace.TraceError(ex.ToString());
                    }
                }
            }
        }

        /// <summary>
        /// Odstraní logy z adresáře, které jsou starší než 10 dnů.
        /// </summary>
        /// <param name="adresar">Kompletní název adresáře, kde chceme odstranit logy.</param>
        private static void OdstranStareLogy(string adresar)
        {
            string[] soubory = Directory.GetFiles(adresar, $"{maskaLogu}*{priponaLogu}");
            foreach (string item in soubory)
            {

                FileInfo fi = new FileInfo(item);
                // Uses the local last-write time. For example, a file written 11 days ago plus 10
                // days falls one day before now, so it is deleted.
                DateTime datumStahnout = fi.LastWriteTime;
                datumStahnout = datumStahnout.AddDays(10);
                if (datumStahnout.CompareTo(DateTime.Now) < 0)
                {
                    fi.Delete();
                }
            }
        }

        /// <summary>
        /// Null gives an empty string. A serialization failure is traced and returned as an XML
        /// comment holding the message, so the caller still gets text.
        /// </summary>
        public static string GetXML(object item)
        {
            if (item == null)
            {
                return string.Empty;
            }
            else
            {
                string s;
                try
                {
                    if (item is string)
                    {
                        s = (string)item;
                    }
                    else if (item is IIszrService)
                    {
                        s = ((IIszrService)item).LastErrResponseString;
                    }
                    else
                    {
                        XmlSerializer serializer = new XmlSerializer(item.GetType());
                        StringWriter sw = new StringWriter();
                        serializer.Serialize(sw, item);
                        string tmp = sw.ToString();
                        sw.Close();
                        s = tmp;
                    }
                }
                catch (Exception ex)
                {
                    Trace.TraceError("Chyba při serializaci objektu do XML: {0}", ex.Message);
                    s = "<!-- Chyba při serializaci: " + ex.Message + " -->";
                }
                return s;
            }
        }
    }
}
