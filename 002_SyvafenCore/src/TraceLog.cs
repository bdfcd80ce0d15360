using System;
using System.IO;
using System.Linq;
using System.Data.OleDb;
using Syvafen.Core.Data;

namespace Syvafen.Core
{
    /// <summary>
    /// Třída pro práci s txt souborem, do kterého se zapisují veškeré informace jak o aplikaci (eGon, IDMForm atd.), tak i o chybách
    /// existujícího trace souboru, který ale nyní nemá v sobě nastaveno online logování, proto nebude možno v budoucnu používat třídu System.Diagnostics.Trace je to technologie
    /// WebTrace a musel by se do appconfigu psát příslušný XML blok.
    /// Jedná se tudíž o jakýsi systém pro logování informací a chyb na úrovni aplikace v textovém souboru.
    /// </summary>
    public class TraceLog
    {

        /// <summary>
        /// Cesta, kde se zapisuje trace log.
        /// </summary>
        public string FilePath
        {
            // Recomputed on every access, so writes after midnight go to the new day's file.
            get { return Path.Combine(LogsFolder, GetTodayFileName()); }
        }

        /// <summary>
        /// Konstruktor
        /// </summary>
        public TraceLog()
        {
            // Reads ApplicationConfig once; later changes to the logging switch or folder are not
            // picked up by this instance.
            CheckTraceFile();
        }


        /// <summary>
        /// Adresář, kam se logují trace logy.
        /// </summary>
        private string LogsFolder { get; set; }

        /// <summary>
        /// Zda je logování povoleno či nikoliv.
        /// </summary>
        private bool IsAllowedToWrite { get; set; }


        /// <summary>
        /// Vrací název trace logu pro dnešní datum.
        /// </summary>
        private static string GetTodayFileName()
        {
            DateTime now = DateTime.Today;
            // Month and day are not zero padded: 5 March 2024 gives "2024_3_5_traceLog.txt", so
            // names do not sort by date.
            return string.Format("{0}_{1}_{2}_traceLog.txt", now.Year, now.Month, now.Day);
        }


        /// <summary>
        /// Zajišťuje, že zadaný string bude končit "\"
        /// </summary>
        private static string CheckFolderAddress(string folderAddress)
        {
            // Throws on an empty string, and a null folder throws before that.
            if (folderAddress[folderAddress.Count() - 1] != '\\')
            {
                folderAddress += "\\";
            }
            if (!Directory.Exists(folderAddress))
            {
                // Creates missing folders so the first File.Create does not fail.
                Directory.CreateDirectory(folderAddress);
            }
            return folderAddress;
        }


        /// <summary>
        /// Kontrola trace souboru, zda existuje a případně vytvoření nového trace souboru (nového dne).
        /// </summary>
        private void CheckTraceFile()
        {
            ApplicationConfig appCfg = new ApplicationConfig();

            // When logging is off, LogsFolder stays unset and every later write returns early, so
            // FilePath is never used.
            IsAllowedToWrite = appCfg.VytvaretTraceLogy;
            if (!IsAllowedToWrite)
            {
                return;
            }
            LogsFolder = CheckFolderAddress(appCfg.AdresarLogovaniTraceLogu);

            if (!File.Exists(FilePath))
            {
                // Close releases the handle right away so the trace line just after can append to
                // the file.
                File.Create(FilePath).Close();
                TraceAction(string.Format("File '{0}' was created.", FilePath), "TraceLog", enTraceLineType.Information);
            }
        }



        /// <summary>
        /// Funkce pro převod enumu na string.
        /// </summary>
        private static string ConvertEnumTraceToString(enTraceLineType type)
        {
            switch (type)
            {
                case enTraceLineType.Information:
                    return "INFO";
                case enTraceLineType.Warning:
                    return "WARNING";
                case enTraceLineType.Error:
                    return "ERROR";
                default:
                    return "UNSPEC";
            }
        }


        /// <summary>
        /// Funkce, která sestaví zprávu, která bude zapisována do txt souboru.
        /// </summary>
        private static string BuildTraceLine(enTraceLineType type, string message, string source)
        {
            DateTime date = DateTime.Now;
            // Uses only the time; the date is carried by the file name.
            return string.Format("{0}: {1}, {2}, {3}", ConvertEnumTraceToString(type), date.ToLongTimeString(), source, message);
        }



        /// <summary>
        /// Zapisování informací jak o chybách tak i další informace, které se zapíší do txt souboru.
        /// </summary>
        private void WriteTraceToFile(string line)
        {
            if (!IsAllowedToWrite)
            {
                return;
            }
            try
            {
                // The file is opened and closed for each line, so nothing stays locked between
                // writes.
                using (StreamWriter sw = File.AppendText(FilePath))
                {
                    sw.WriteLine(line);
                }
            }
            catch (Exception)
            {
                //nic se nedeje
            }
        }


        /// <summary>
        /// Funkce, která sestaví string, který pak bude logován do txt souboru, jako jedno pole paremetrů SQL volání.
        /// </summary>
        private static string BuildSqlParamString(OleDbParameterCollection paramCol)
        {
            string paramStr = string.Empty;
            for (int i = 0; i < paramCol.Count; i++)
            {
                // Null and DBNull values convert to an empty string, so they show up as empty
                // items in the list.
                paramStr += Convert.ToString(paramCol[i].Value);
                if (i < paramCol.Count - 1)
                {
                    paramStr += ", ";
                }
            }
            return paramStr;
        }



        /// <summary>
        /// Logování informací o SQL volání.
        /// </summary>
        public void TraceSqlQuery(OleDbCommand dbCommand, string source, int rowCount, enTraceLineType type = enTraceLineType.Information)
        {
            string param = BuildSqlParamString(dbCommand.Parameters);

            string trace = dbCommand.CommandText + string.Format(" ({0}) ", param);
            // DefaultInt (-1) means the row count is unknown, as for UPDATE calls.
            if (rowCount != Defaults.DefaultInt)
            {
                trace += string.Format("- returned rows count: {0}", rowCount);
            }
            TraceAction(trace, source, type);

            // rozdeleni connect stringu na substringi
            string[] connPrms = dbCommand.Connection.ConnectionString.Split(';');

            // vyhledani substringu se slovem Password (casem to bude password)
            foreach (string prm in connPrms)
            {
                // Removes the password item before the connection string is logged; matching
                // ignores case.
                if (prm.IndexOf("password", StringComparison.OrdinalIgnoreCase) >= 0 || prm.Trim().StartsWith("pwd", StringComparison.OrdinalIgnoreCase))
                {
                    // The index is looked up again in the already shortened array, so each removal
                    // uses the current positions.
                    int index = Array.IndexOf(connPrms, prm);
                    connPrms = connPrms.Where((val, idx) => idx != index).ToArray();
                }
            }

            // uz nezobrazovat Password, nebo password, jinak jsou zde vsichni parametry create pripojeni, vyjma zabezpecenych klícovém slovem
            string zprava = "ConnectString (bez hesla): ";

            // spojeni stringu na cele connect string zpet
            zprava += string.Join(";", connPrms);
            TraceAction(zprava, source, type);
        }

        /// <summary>
        /// Logování informací o SQL volání bez známého počtu řádků.
        /// </summary>
        public void TraceSqlQuery(OleDbCommand dbCommand, string source)
        {
            TraceSqlQuery(dbCommand, source, Defaults.DefaultInt);
        }

        /// <summary>
        /// Logování akce do trace logu.
        /// </summary>
        public void TraceAction(string action, string source, enTraceLineType type = enTraceLineType.Information)
        {
            // Does nothing when logging is disabled in the configuration.
            WriteTraceToFile(BuildTraceLine(type, action, source));
        }

        /// <summary>
        /// Logování výjimek do trace logu.
        /// </summary>
        public void TraceException(Exception ex, string source, enTraceLineType type = enTraceLineType.Error)
        {
            WriteTraceToFile(BuildTraceLine(type, ex.ToString(), source));
        }
    }
}
