/*
 * Checks whether a known SQL script has already been applied to the RUIAN database and, if not,
 * downloads it gzip-compressed, runs it and records it as applied. IsUpdateNeeded decides by
 * looking up the script name in the kzr_rn_sysinfo table through ScriptExecutor.
 * ExecuteUpdateIfNeeded reports five progress steps through NotifyProgress and, while the script
 * runs, passes ScriptExecutor's command counts on through NotifyCommandsExecuted.
 */
using System;
using System.IO;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Data.Scripting;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;

namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Provádí automatickou aktualizaci DB RUIAN, pokud je to potřeba.
    /// </summary>
    public sealed class RuianAutoUpdateDatabase
    {
        /// <summary>
        /// The same name keys the lookup in IsUpdateNeeded and the record written after a
        /// successful run, so changing it makes the script count as not yet applied.
        /// </summary>
        private const string ScriptName = "RUIAN_DetailniTEA72013Inserts.sql";
        private const string URLScript = "https://downloads.example/software/verze720/IdentityManagement/RUIAN_DetailniTEA72013Inserts.sql.gz";
        private const string RuianSysinfoTableName = "kzr_rn_sysinfo";

        /// <summary>
        /// Událost notifikace o průběhu aktualizace.
        /// </summary>
        /// <param name="step">Krok aktualizace.</param>
        /// <param name="maxSteps">Maximum kroků aktualizace.</param>
        /// <param name="labelText">Popisek.</param>
        public delegate void Notify(int step, int maxSteps, string labelText);
        public event Notify NotifyProgress;

        /// <summary>
        /// Událost notifikace o provedených příkazech v databázi RUIAN.
        /// </summary>
        /// <param name="commandsExecuted">Počet provedených příkazů.</param>
        public delegate void CommandsExecuted(int commandsExecuted);
        public event CommandsExecuted NotifyCommandsExecuted;

        private void RaiseNotifyProgress(int step, int maxSteps, string labelText)
        {
            if (NotifyProgress != null)
                NotifyProgress(step, maxSteps, labelText);
        }

        #region Veřejné metody

        /// <summary>
        /// Vrací informaci, zda je potřeba provádět automatickou aktualizaci DB RUIAN.
        /// </summary>
        public static bool IsUpdateNeeded()
        {
            DataConnector data = DataConnector.GetInstance(SQLConfig.enUloziste.RUIAN);

            if (data == null)
                return false;

            // A missing database name or no connection means nothing can be checked, so no update
            // is reported instead of raising an error.
            if (String.IsNullOrEmpty(data.Database.Connection.Database) || !data.IsConnected)
                return false;

            return !ScriptExecutor.IsScriptExecuted(data, RuianSysinfoTableName, ScriptName);
        }

        /// <summary>
        /// Provádí automatickou aktualizaci DB RUIAN, pokud je to potřeba.
        /// </summary>
        public void ExecuteUpdateIfNeeded()
        {
            if (IsUpdateNeeded())
            {
                FileInfo tempFile;
                DataConnector data;

                RaiseNotifyProgress(1, 5, "Stahování scriptu z internetu");

                // The TEMP environment variable is tried first and Path.GetTempPath is used
                // otherwise; the file name gets a .gz suffix.
                String pathSaveTo = Path.Combine(Environment.GetEnvironmentVariable("temp") ?? Path.GetTempPath(), ScriptName + ".gz");
                tempFile = InternetDownloader.GetFile(URLScript, pathSaveTo);

                RaiseNotifyProgress(2, 5, "Kontrola staženého souboru");

                if (!tempFile.Exists)
                    throw new JadroException("Stažení scriptu pro update RUIAN se nezdařilo. Zkontrolujte připojení k internetu a akci opakujte.");

                // Only a file recognized as gzip is executed; anything else raises JadroException.
                if (FileCompressor.CheckIsGZipFile(tempFile))
                {
                    RaiseNotifyProgress(3, 5, "Připojování k databázi RUIAN");

                    data = DataConnector.GetInstance(SQLConfig.enUloziste.RUIAN);

                    RaiseNotifyProgress(4, 5, String.Format("Aplikace scriptu na DB {0}", data.Database.DisplayText));

                    // ScriptExecutor's event is static, so the handler is attached only for this
                    // run and removed in finally. Removing it with a new delegate works because
                    // delegates to the same method on the same instance compare equal.
                    ScriptExecutor.ReportCommandsExecuted += new ScriptExecutor.CommandsExecuted(CommandsExecutedEvent);

                    try
                    {
                        ScriptExecutor.ExecuteScript(data, tempFile, RuianSysinfoTableName);
                    }
                    finally
                    {
                        ScriptExecutor.ReportCommandsExecuted -= new ScriptExecutor.CommandsExecuted(CommandsExecutedEvent);
                    }

                    // The script is marked as executed only after ExecuteScript returns without
                    // throwing, so a failed run leaves IsUpdateNeeded true and the next call
                    // downloads and runs it again.
                    RaiseNotifyProgress(5, 5, "Závěrečný úklid");

                    // reset plánovače RUIAN
                    Scheduler.ResetAllShedulersForRegister(enRegistr.RUIAN);

                    // označení scriptu jako provedeného ("RUIAN 7.20.0.0 Patch 013")
                    ScriptExecutor.InsertScriptIsExecuted(data, "RUIAN 7.20.0.0 Patch 013", ScriptName, RuianSysinfoTableName);
                }
                else
                    throw new JadroException("Stažení scriptu pro update RUIAN se nezdařilo. Soubor není v očekávaném formátu.");

                // úklid
                try
                {
                    // A failure to delete the temporary file is ignored, since the update itself
                    // has already finished.
                    tempFile.Delete();
                }
                catch (Exception) { }
            }
        }

        #endregion

        #region Udalosti

        /// <summary>
        /// Forwards ScriptExecutor's running command count to this instance's subscribers.
        /// </summary>
        private void CommandsExecutedEvent(int commandsExecuted)
        {
            if (NotifyCommandsExecuted != null)
                NotifyCommandsExecuted(commandsExecuted);
        }

        #endregion
    }
}
