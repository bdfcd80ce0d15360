/*
 * Runs SQL scripts through a DataConnector, splitting them into batches at GO lines. A
 * caller-named sysinfo table, whose popis column lists script names, is used to skip scripts
 * already run. Scripts come from files (unpacked first when gzip-compressed) or from .sql
 * resources embedded in an assembly; RunEmbeddedScripts consults sysinfo, while
 * RunEmbeddedScriptsFenix2 does not. Running a script does not record it; recording is the
 * separate InsertScriptIsExecuted. Subscribers of ReportCommandsExecuted receive the running batch
 * count.
 */
namespace Syvafen.Core.Data.Scripting
{
  using System;
  using System.Data;
  using System.IO;
  using System.Reflection;
  using System.Text;
  using System.Collections.Generic;
  using Syvafen.Core.Business;
  using System.Data.OleDb;
  using System.Diagnostics;

  public static class ScriptExecutor
  {
    public delegate void CommandsExecuted(int commandsExecuted);
    public static event CommandsExecuted ReportCommandsExecuted;
    /// <summary>
    /// Copying the delegate first keeps an unsubscription between the null check and the call from
    /// causing a NullReferenceException.
    /// </summary>
    private static void RaiseReportCommandsExecuted(int commandsExecuted)
    {
      CommandsExecuted h = ReportCommandsExecuted;
      if (h != null)
        h(commandsExecuted);
    }

    /// <summary>
    /// Joins a transaction the caller already started and leaves the commit to that caller;
    /// otherwise it begins and commits its own. On any error it rolls back, whether or not the
    /// transaction is its own, and rethrows.
    /// </summary>
    private static void ExecuteScript(DataConnector dc, Stream scriptStream)
    {
      Int32 cntCommands = 0;
      Trace.TraceInformation("ExecuteScript - Begin");
      Boolean transakceVolajiciho = false;
      if (dc.IsTransactionStarted)
        transakceVolajiciho = true;
      else
        dc.BeginTrans();

      try
      {
        using (var sr = new StreamReader(scriptStream))
        {
          var commandBuilder = new StringBuilder();
          String radek;
          do
          {
            Boolean bAppend = true;
            radek = sr.ReadLine();
            if (radek != null)
            {
              // A line counts as a batch separator when its first two characters are GO in any
              // case and nothing but whitespace follows them directly.
              if (radek.Length > 1)
                if (radek.Substring(0, 2).ToUpper().Equals("GO") && (radek.Length == 2 || Char.IsWhiteSpace(radek[2])))
                {
                  bAppend = false;
                  // A GO at the start or two GO lines in a row produce no empty command.
                  if (commandBuilder.Length > 0)
                  {
                    using (var scriptCommand = dc.GetNewCommand())
                    {
                      scriptCommand.CommandText = commandBuilder.ToString();
                      dc.ExecuteNonQuery(scriptCommand);
                      cntCommands++;

                      // Only batches ended by GO are counted and reported; the last batch after
                      // the final GO runs without raising the event.
                      RaiseReportCommandsExecuted(cntCommands);
                    }
                    commandBuilder = new StringBuilder();
                  }
                }

              // PRINT lines and lines starting with -- are dropped whole, in any case. They are
              // matched on the untrimmed line, so an indented PRINT or comment stays in the batch;
              // blank lines are dropped and kept lines are trimmed.
              if ((radek.Length > 4)) if (radek.Substring(0, 5).ToUpper().Equals("PRINT")) bAppend = false;
              if ((radek.Length > 1)) if (radek.Substring(0, 2).ToUpper().Equals("--")) bAppend = false;

              if (bAppend & !String.IsNullOrWhiteSpace(radek))
                commandBuilder.AppendLine(radek.Trim());
            }

          } while (radek != null);

          if (commandBuilder.Length > 0)
            using (var scriptCommand = dc.GetNewCommand())
            {
              scriptCommand.CommandText = commandBuilder.ToString();
              dc.ExecuteNonQuery(scriptCommand);
            }
        }
        if (!transakceVolajiciho) dc.CommitTrans();
      }
      catch (Exception)
      {
        dc.RollbackTrans();
        throw;
      }
      Trace.TraceInformation("ExecuteScript - End");
    }

    /// <summary>
    /// Returns every distinct popis value, sorted. OLE DB parameters cannot stand for a table name,
    /// so the name is formatted into the SQL text. Errors are rethrown as JadroException carrying
    /// only the message.
    /// </summary>
    private static IList<string> GetScriptNamesFromSysinfo(DataConnector dc, string sysinfoTableName)
    {
      Trace.TraceInformation("GetScriptNamesFromSysinfo - Begin");
      IList<string> retVal = new List<string>();
      OleDbCommand cmdScriptExists = dc.GetNewCommand();
      cmdScriptExists.CommandType = CommandType.Text;
      cmdScriptExists.CommandText
        = string.Format("select distinct popis from {0} order by 1", sysinfoTableName);
      try
      {
        var data = dc.GetData(cmdScriptExists);
        foreach (DataRow row in data.Rows)
          retVal.Add(DAKonverze.ToString(row[0]));
      }
      catch (Exception ex)
      {
        throw new Exceptions.JadroException("GetScriptNamesFromSysinfo chyba: " + ex.Message);
      }
      Trace.TraceInformation("GetScriptNamesFromSysinfo - End");
      return retVal;
    }

    /// <summary>
    /// True when at least one sysinfo row has popis equal to scriptName; a null scalar counts as
    /// not executed.
    /// </summary>
    public static bool IsScriptExecuted(DataConnector dc, string sysinfoTableName, string scriptName)
    {
      Trace.TraceInformation("IsScriptExecuted - Begin");
      bool retVal = false;

      using (var cmdScriptExists = dc.GetNewCommand())
      {
        cmdScriptExists.CommandText
          = string.Format("select count(*) from {0} where popis = ?", sysinfoTableName);
        cmdScriptExists.Parameters.Add("@popis", OleDbType.VarChar).Value = scriptName;
        var result = dc.GetScalar(cmdScriptExists);
        if (result != null)
        {
          if (result > 0)
            retVal = true;
        }
      }
      Trace.TraceInformation("IsScriptExecuted - End");
      return retVal;
    }

    /// <summary>
    /// Runs, in the order GetManifestResourceNames returns them, each resource whose name contains
    /// scriptResourcePartialPath, ends in .sql, lacks fenix2 and is not yet listed in sysinfo. The
    /// sysinfo list is read once, before the loop. Names are compared without the
    /// assembly.partialPath. prefix, so with assembly A and path Scripts, A.Scripts.001_init.sql is
    /// looked up as 001_init.sql.
    /// </summary>
    internal static void RunEmbeddedScripts(DataConnector dc, string assemblyName, string scriptResourcePartialPath, string sysinfoTableName)
    {

      Trace.TraceInformation("RunEmbeddedScripts - Begin");
      IList<string> scriptNamesFromSysinfo = GetScriptNamesFromSysinfo(dc, sysinfoTableName);

      Assembly assembly = Assembly.Load(assemblyName);


      if (assembly != null)
      {
        var resourcePath = assemblyName + "." + scriptResourcePartialPath + ".";
        foreach (var resource in assembly.GetManifestResourceNames())
        if (!scriptNamesFromSysinfo.Contains(resource.Length >= resourcePath.Length ? resource.Remove(0, resourcePath.Length) : resource) & resource.Contains(scriptResourcePartialPath) & resource.EndsWith(".sql")
          && !resource.Contains("fenix2"))
        {

          using (var sqlStream = assembly.GetManifestResourceStream(resource))
            {
              ExecuteScript(dc, sqlStream);
            }
        }
        else
          Trace.TraceInformation("RunEmbeddedScripts - Script '{0} already executed, or is not needing script - skipping", resource);
      }
      else
        Trace.TraceWarning("Assembly {0} not found", assemblyName);
      Trace.TraceInformation("RunEmbeddedScripts - End");
    }

    /// <summary>
    /// Runs every .sql resource whose name contains both scriptResourcePartialPath and fenix2,
    /// without consulting sysinfo, so each call runs all of them again.
    /// </summary>
    internal static void RunEmbeddedScriptsFenix2(DataConnector dc, string assemblyName, string scriptResourcePartialPath, string sysinfoTableName)
    {

      Trace.TraceInformation("RunEmbeddedScripts - Begin");

      Assembly assembly = Assembly.Load(assemblyName);


      if (assembly != null)
      {
        foreach (var resource in assembly.GetManifestResourceNames())
        if (resource.Contains(scriptResourcePartialPath) & resource.EndsWith(".sql")
          && resource.Contains("fenix2"))
        {

          using (var sqlStream = assembly.GetManifestResourceStream(resource))
          {
            ExecuteScript(dc, sqlStream);
          }
        }
        else
          Trace.TraceInformation("RunEmbeddedScripts - Script '{0} already executed, or is not needing script - skipping", resource);
      }
      else
        Trace.TraceWarning("Assembly {0} not found", assemblyName);
      Trace.TraceInformation("RunEmbeddedScripts - End");
    }

    public static void ExecuteScript(DataConnector dc, FileInfo script, string sysinfoTableName)
    {
      Trace.TraceInformation("ExecuteScript - Begin");
      FileInfo scriptFile = script;
      // A blank sysinfoTableName gives an empty list, so the file is always run.
      IList<string> scriptNamesFromSysinfo = !String.IsNullOrWhiteSpace(sysinfoTableName) ? GetScriptNamesFromSysinfo(dc, sysinfoTableName) : new List<string>();

      if (!scriptFile.Exists)
      {
        Trace.TraceError("ExecuteScript - File '{0}' doesn't exist", scriptFile.FullName);
        throw new Exceptions.JadroException(string.Format("Soubor scriptu '{0}' neexistuje.", scriptFile.FullName));
      }
                    

      if (FileCompressor.CheckIsGZipFile(scriptFile))
      {
        Trace.TraceInformation("ExecuteScript - Script Is gZip File - Decompressing - Begin");
        scriptFile = FileCompressor.GZIPDecompress(scriptFile);
        Trace.TraceInformation("ExecuteScript - Script Is gZip File - Decompressing - End");
      }

      // The lookup uses the name of the file as passed in, so a compressed a.sql.gz must be listed
      // as a.sql.gz, even though its decompressed copy is what gets executed.
      if (!scriptNamesFromSysinfo.Contains(script.Name))
      {
        using (var stream = scriptFile.OpenRead())
        {
          ExecuteScript(dc, stream);
        }
      }
      else
      {
        Trace.TraceInformation("ExecuteScript - Script '{0} already executed - skipping", scriptFile.Name);
      }
      Trace.TraceInformation("ExecuteScript - End");
    }

    /// <summary>
    /// Adds the row that GetScriptNamesFromSysinfo and IsScriptExecuted look for: the version goes
    /// in hodnota, the server time in datum and the script name in popis, both strings sent as
    /// VarChar of length 100.
    /// </summary>
    public static void InsertScriptIsExecuted(DataConnector dc, string version, string scriptName, string sysinfoTableName)
    {

      using (var cmdStoreNewScript = dc.GetNewCommand())
      {
        cmdStoreNewScript.CommandText
          = string.Format("Insert Into {0} (hodnota, datum, popis) Values (?, getdate(), ?)", sysinfoTableName);
        cmdStoreNewScript.Parameters.Add("@hodnota", OleDbType.VarChar, 100).Value = version;
        cmdStoreNewScript.Parameters.Add("@popis", OleDbType.VarChar, 100).Value = scriptName;
        dc.ExecuteNonQuery(cmdStoreNewScript);
      }
    }

  }
}
